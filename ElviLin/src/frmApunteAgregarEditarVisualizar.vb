' Shows a modal form that adds, edits or views one accounting entry (ApunteEntity). Each
' constructor runs a fixed chain of Inicializar steps and then sets EsInitializado. The chain lays
' out the controls, fills the type, status, concept, client/provider and entity combos from the
' stored entry or defaults, and registers the field validators. After that, picking a type calls
' ManejarTipo, which re-lays out the entity row, narrows the allowed dates and reloads the
' dependent lists; _bEsActualizado keeps the change events that this reload raises from
' re-entering. Validar checks rules that span several fields, Aceptar writes through Agregar or
' Editar and records the change log, and the header option keys open the logs or the linked plan.
' Read-only properties tell the caller what was saved or added while the form was open.
Option Explicit On
Option Infer Off
Option Strict On

Imports QuameDor
Imports CysaTo
Imports CysaTo.EntityClasses
Imports CysaTo.CollectionClasses
Imports CysaTo.TypedViewClasses
Imports GTAccesoCapaDatosSoporte
Imports AlroVio
Imports RalvoNia
Imports GTAyudaDeIconos
Imports DorraVik
Imports MitaVo

''' <summary>
''' Works on the single entry held in _apunte. ModoPantalla is set before any Inicializar step runs,
''' and it decides which controls are enabled, whether validators exist at all, and whether Aceptar
''' inserts a new entry or updates the stored one.
''' </summary>
Public Class frmApunteAgregarEditarVisualizar
    Inherits frmBase

    ''' <summary>
    ''' Stays Nothing when the form is built from a start date, and is replaced by the newly created
    ''' entity inside Agregar. Editar, the plan options and the logs option all dereference it, so
    ''' those paths only work when the form was built with the entity constructor.
    ''' </summary>
    Private _apunte As ApunteEntity = Nothing
    ''' <summary>
    ''' Re-entrancy flag. It is set while the type and entity-type handlers rebuild other combos, so
    ''' the change events those rebuilds raise are ignored by the guarded handlers instead of
    ''' cascading into a second rebuild.
    ''' </summary>
    Private _bEsActualizado As Boolean = False

    ''' <summary>
    ''' Becomes True when the plan actions saved pending edits or a plan dialog returned OK; the
    ''' caller reads it through EsCambiadoApunte after the form closes.
    ''' </summary>
    Private _bEsCambiadoApunte As Boolean = False

    ''' <summary>
    ''' Set once a concept was created through the add-concept button, even if that concept could
    ''' not be selected for the current type.
    ''' </summary>
    Private _bEsAgregadoConceptos As Boolean = False

    ''' <summary>
    ''' Flag and ID of a client created from this form; the ID stays -1 when no client was added.
    ''' </summary>
    Private _bEsAgregadoClientes As Boolean = False
    Private _iAgregadoClienteID As Integer = -1

    ''' <summary>
    ''' Flag and ID of a provider created from this form; the ID stays -1 when no provider was
    ''' added.
    ''' </summary>
    Private _bEsAgregadoProveedores As Boolean = False
    Private _iAgregadoProveedorID As Integer = -1

    ''' <summary>
    ''' Flag and ID of the plan returned by the create-plan or plan dialog; the ID stays -1 when no
    ''' plan dialog returned OK.
    ''' </summary>
    Private _bEsAgregadoPlanificacione As Boolean = False
    Private _iAgregadoPlanificacioneID As Integer = -1

    ''' <summary>
    ''' Date shown right after dtpFecha.Initialize. Validar's postponement rule, Editar's
    ''' confirmations and the balance refresh after an edit all compare the edited date against it.
    ''' </summary>
    Private _dtOriginalFecha As Date = New Date
    ''' <summary>
    ''' Start date from the first constructor; InicializarApunteFecha reads it only when there is no
    ''' stored entry.
    ''' </summary>
    Private _dtInicialFecha As Date = New Date
    ''' <summary>
    ''' Status of the stored entry, captured while the status combo is filled; it is assigned only
    ''' when that status is among the listed statuses, and Validar and Editar compare the chosen
    ''' status against it.
    ''' </summary>
    Private _originalEstatus As enDBApunteEstatus
    ''' <summary>
    ''' Type last applied by ManejarTipo. Its default of 0 means no type has been applied yet, and
    ''' ManejarTipo, LlevarEntidadTipo and LlevarEntidadDestino treat 0 as no type.
    ''' </summary>
    Private _actualTipo As enDBApunteTipo

    ''' <summary>
    ''' Builds the form without an entry; dtInicialFecha becomes the first date shown in dtpFecha.
    ''' </summary>
    Public Sub New(ByVal modoPantalla As IBackgroundSkinBase.enModoPantalla, ByVal dtInicialFecha As Date)

        MyBase.New()

        ' Ésta llamada es necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent()
        Me.ModoPantalla = modoPantalla
        ' Stored before the initialization chain because InicializarApunteFecha reads it while the
        ' controls are filled.
        Me._dtInicialFecha = dtInicialFecha

        ' The order matters. Positions need the heights set by the presentation step. Events are
        ' attached before the combos are filled but react only after EsInitializado is set.
        ' InicializarControles needs ModoPantalla and _apunte. Validators come last, and the
        ' Llevar methods skip their validator and title updates while EsInitializado is False.
        Call Me.InicializarPantalla()
        Call Me.InicializarControlesPresentacionVisual()
        Call Me.InicializarControlesPosicion()
        Call Me.InicializarEventosDePantalla()
        Call Me.InicializarControles()
        Call Me.InicializarCamposTitulos()
        Call Me.InicializarValidacion()

        ' Set only after every step, so from now on the handlers react and the Llevar methods also
        ' update validators, titles and error markers.
        Me.EsInitializado = True

    End Sub
    ''' <summary>
    ''' Builds the form around an existing entry; this is the constructor the Editar paths need,
    ''' because they read _apunte.
    ''' </summary>
    Public Sub New(ByVal modoPantalla As IBackgroundSkinBase.enModoPantalla, ByVal apunte As ApunteEntity)

        MyBase.New()

        ' Ésta llamada es necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent()
        Me.ModoPantalla = modoPantalla
        ' Stored before the chain because nearly every Inicializar step branches on whether an
        ' entry exists and on its type or plan link.
        Me._apunte = apunte

        Call Me.InicializarPantalla()
        Call Me.InicializarControlesPresentacionVisual()
        Call Me.InicializarControlesPosicion()
        Call Me.InicializarEventosDePantalla()
        Call Me.InicializarControles()
        Call Me.InicializarCamposTitulos()
        Call Me.InicializarValidacion()

        Me.EsInitializado = True

    End Sub
    ' Surogate Constructor
    Private Sub InicializarPantalla()

        ' A fixed-size form; the layout step computes an exact width and height, so resizing is
        ' turned off.
        Me.PermiteCambiarTamano = False
        Me.PermiteCerrar = True

        '---------------------------------
        '---------------------------------
        ' Sección de inicializar el background. 
        Me.PantallaBackgroundPaint = New BackgroundSkinPantellaStandard()
        Me.PantallaBackgroundPaint.BackgroundImage = My.Resources.DalneniaLogoAbout

        '----------------------------------
        ' Sección para inicializar la cabecera de la pantalla.
        Select Case ModoPantalla
            ' The header text and image follow the mode. A mode outside these three cases leaves
            ' the header unset.
            Case IBackgroundSkinBase.enModoPantalla.Agregar
                Me.Header = SoporteDeIdiomas.TomarTexto(36200)
                Me.HeaderImage = My.Resources.ApunteAgregar_48x48
            Case IBackgroundSkinBase.enModoPantalla.Editar
                Me.Header = SoporteDeIdiomas.TomarTexto(11002)
                Me.HeaderImage = My.Resources.ApunteEditar_48x48
            Case IBackgroundSkinBase.enModoPantalla.Visualizar
                Me.Header = SoporteDeIdiomas.TomarTexto(36204)
                Me.HeaderImage = My.Resources.ApunteVisualizar_48x48
        End Select

        ' The logs option (option 1, F7) appears only for a stored entry, shown in Editar or
        ' Visualizar, when the user may view logs and the company keeps entry logs. The
        ' parentheses group the two mode tests before the And chain.
        If (Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Editar Or Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Visualizar) And _
                SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.VisualizarLogs) And _
                SistemaPreferencias.EmpresaSeleccionada.ParametroLogsDeApuntes Then
            Me.SetButtonOpcion1Visible(True, My.Resources.LogsLista_24x24, Nothing, SoporteDeIdiomas.TomarTexto(36203), Keys.F7)
        End If

        '----------------------------------
        ' Sección para los botones de la cabecera de la pantalla.
        If (Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Editar) Then

            ' In Editar, option 2 (F9, create plan) is set up only for an entry with no plan link
            ' and a user who may add entries or manage stages. It starts visible only for Cobros
            ' or Pagos, and ManejarTipo updates that visibility when the type changes.
            If (SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.AgregarApuntes) Or _
                    SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.ManejarEtapas)) And _
                    Me._apunte.TestCurrentFieldValueForNull(ApunteFieldIndex.Idplan) Then
                Me.SetButtonOpcion2Visible((Me._apunte.IdapunteTipo = enDBApunteTipo.Cobros) Or _
                    (Me._apunte.IdapunteTipo = enDBApunteTipo.Pagos), _
                    My.Resources.ApunteCrearPlan_24x24, Nothing, SoporteDeIdiomas.TomarTexto(37000), Keys.F9)

            End If

            ' For an entry linked to a plan, option 3 (F2) opens the plan. Users who may add
            ' entries get the edit icon and text; users who may only view plans or manage stages
            ' get the view icon. With none of these permissions no option 3 is shown.
            If Me._apunte.TestCurrentFieldValueForNull(ApunteFieldIndex.Idplan) = False Then

                If SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.AgregarApuntes) Then
                    Me.SetButtonOpcion3Visible(True, _
                        My.Resources.PlanificacionEditar_24x24, _
                        Nothing, _
                        SoporteDeIdiomas.TomarTexto(36207), Keys.F2)
                ElseIf SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.VisualizarPlanes) Or _
                    SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.ManejarEtapas) Then
                    Me.SetButtonOpcion3Visible(True, _
                        My.Resources.PlanificacionVisualizar_24x24, _
                        Nothing, _
                        SoporteDeIdiomas.TomarTexto(36208), Keys.F2)
                End If

            End If

        End If

    End Sub
    ''' <summary>
    ''' Copies the font and size metrics from DorraVik.SchemaFuente onto every field so all rows
    ''' share one height; InicializarControlesPosicion then uses these heights and widths to compute
    ''' positions.
    ''' </summary>
    Private Sub InicializarControlesPresentacionVisual()
        Dim Fuente As Font = Nothing
        Dim AltoBloque As Integer = -1
        Dim TamanoNotas As Integer = -1
        Dim ComboBoxItemHeight As Integer = -1

        '----------------------------
        ' Get from schema
        Fuente = DorraVik.SchemaFuente.FuenteCamposContenido
        AltoBloque = DorraVik.SchemaFuente.CampoTamano
        TamanoNotas = DorraVik.SchemaFuente.CamposContenidoTextoTamano
        ComboBoxItemHeight = DorraVik.SchemaFuente.CampoTamanoItem

        '----------------------------
        ' Set font
        Me.dtpFecha.Font = Fuente
        Me.cboApunteTipo.Font = Fuente
        Me.cboEstatus.Font = Fuente
        Me.cbeConcepto.Font = Fuente
        Me.cboConcepto.Font = Fuente
        Me.cboClienteProveedor.Font = Fuente
        Me.txtNroPlan.Font = Fuente
        Me.cboEntidadTipo.Font = Fuente
        Me.cboEntidadOrigen.Font = Fuente
        Me.cboEntidadDestino.Font = Fuente
        Me.txtSaldo.Font = Fuente
        Me.txtFactura.Font = Fuente
        Me.txtNotas.Font = Fuente
        'Set the height
        Me.dtpFecha.HeightFixed = AltoBloque
        Me.cboApunteTipo.HeightFixed = AltoBloque
        Me.cboEstatus.HeightFixed = AltoBloque
        Me.cbeConcepto.HeightFixed = AltoBloque
        Me.cboConcepto.HeightFixed = AltoBloque
        ' The add buttons are 8 pixels wider than the row height. Their corner radius is half of
        ' (height − 6): a height of 24 gives 9, and a height of 25 gives 9.5, which
        ' Convert.ToInt32 rounds to the even value 10.
        Me.btnAgregarConcepto.FixedSize = New Size(AltoBloque + 8, AltoBloque)
        Me.btnAgregarConcepto.OverrideRadius(Convert.ToInt32((AltoBloque - 6) / 2))
        Me.cboClienteProveedor.HeightFixed = AltoBloque
        Me.txtNroPlan.Height = AltoBloque
        Me.cboEntidadTipo.HeightFixed = AltoBloque
        Me.cboEntidadOrigen.HeightFixed = AltoBloque
        Me.cboEntidadDestino.HeightFixed = AltoBloque
        Me.txtSaldo.Height = AltoBloque
        Me.txtFactura.Height = AltoBloque
        Me.txtNotas.Height = AltoBloque
        Me.btnAgregarClienteOProveedor.FixedSize = New Size(AltoBloque + 8, AltoBloque)
        Me.btnAgregarClienteOProveedor.OverrideRadius(Convert.ToInt32((AltoBloque - 6) / 2))
        ' Set widths
        If TamanoNotas > 12 Then
            ' The notes box height replaces the row height set above and follows the content font
            ' size. Size 10 gives 8 + 10 × 4 = 48, and size 14 gives 8 + 14 × 3 = 50, so fonts
            ' above 12 get three text heights instead of four.
            Me.txtNotas.Height = 8 + (TamanoNotas * 3)
        Else
            Me.txtNotas.Height = 8 + (TamanoNotas * 4)
        End If
        ' Every combo uses the same drop-down item height from the schema so the lists match the
        ' field font.
        Me.cboApunteTipo.ItemHeight = ComboBoxItemHeight
        Me.cboEstatus.ItemHeight = ComboBoxItemHeight
        Me.cbeConcepto.ItemHeight = ComboBoxItemHeight
        Me.cboConcepto.ItemHeight = ComboBoxItemHeight
        Me.cboClienteProveedor.ItemHeight = ComboBoxItemHeight
        Me.cboEntidadTipo.ItemHeight = ComboBoxItemHeight
        Me.cboEntidadOrigen.ItemHeight = ComboBoxItemHeight
        Me.cboEntidadDestino.ItemHeight = ComboBoxItemHeight

    End Sub
    ''' <summary>
    ''' Lays out four rows on a grid of three base columns and sizes the form to fit them. The
    ''' widths and positions in the entity row are provisional; the LlevarEntidadPor… methods
    ''' reapply them once the type is known.
    ''' </summary>
    Private Sub InicializarControlesPosicion()
        Dim IncrHorz As Integer = -1
        Dim IncHorzEntidad As Integer = -1
        Dim IncVert As Integer = -1
        Dim DesdeLeft As Integer = -1
        Dim AnchoMayorGrande As Integer = -1
        Dim bEsVisibleControlesANew As Boolean
        Dim AltoCampoNormal As Integer = -1
        Dim AncoToltalDosTercios As Integer = -1
        Dim AnchoTercio As Integer = -1
        Dim bEsVisibleValor As Boolean
        Dim bEsConceptoLibreTexto As Boolean
        Dim BEsFacturaVisible As Boolean

        '----------------------------------
        ' Sección de posicionar los campos de la pantalla.
        DesdeLeft = -1
        IncHorzEntidad = -1
        IncVert = -1
        AltoCampoNormal = -1
        bEsVisibleControlesANew = False
        ' Base column width. Three columns plus two gaps make one full row, so the form width is
        ' four borders + 645 + two gaps, for example 40 + 645 + 20 = 705 with a border and gap of
        ' 10.
        AnchoMayorGrande = 215
        bEsVisibleValor = False
        AncoToltalDosTercios = -1
        BEsFacturaVisible = False
        bEsConceptoLibreTexto = False

        ' Desde Top
        DesdeLeft = MyBase.PantallaBackgroundPaint.CabeceraLineaTope + DorraVik.SchemaFuente.PantallaBorde + DorraVik.SchemaFuente.CamposTitulosFuenteTamano
        ' Desde Izquierda
        IncHorzEntidad = DorraVik.SchemaFuente.PantallaBorde
        IncrHorz = DorraVik.SchemaFuente.PantallaControlesIncrHorz
        IncVert = DorraVik.SchemaFuente.CampoIncrementoVerticalConCabecera
        AltoCampoNormal = DorraVik.SchemaFuente.BotoneHeight
        ' Data controls are enabled only in Agregar and Editar, so Visualizar shows everything
        ' read-only. Later type handling can still disable individual controls.
        bEsVisibleControlesANew = ((Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Agregar) Or _
                            (Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Editar))
        ' The company parameter decides which of the two concept controls is used, and the same
        ' test appears again in the title, validation and save code.
        bEsConceptoLibreTexto = SistemaPreferencias.EmpresaSeleccionada.ParametroConceptoPermiteLibreTexto
        ' The add-concept button, and the narrower concept field that makes room for it, depend on
        ' having either the concept or the invoice management permission.
        BEsFacturaVisible = SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.ManejarConceptos) Or _
                            SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.ManejarFacturas)

        ' The plan-number box is shown only for a stored entry linked to a plan, which also
        ' switches the third row to narrower columns.
        If (Not (Me._apunte Is Nothing)) Then
            bEsVisibleValor = Me._apunte.TestCurrentFieldValueForNull(ApunteFieldIndex.Idplan) = False
        Else
            bEsVisibleValor = False
        End If

        ' Primer renglón de arriba a bajo
        Me.dtpFecha.Top = DesdeLeft
        ' DesdeLeft holds the top of the first row: the header line, the border and room for the
        ' field titles. Each later row adds IncVert to it.
        Me.dtpFecha.Left = IncHorzEntidad * 2
        Me.dtpFecha.Width = AnchoMayorGrande - 10
        Me.dtpFecha.Enabled = bEsVisibleControlesANew
        Me.cboApunteTipo.Top = DesdeLeft
        Me.cboApunteTipo.Left = Me.dtpFecha.Left + Me.dtpFecha.Width + IncrHorz
        Me.cboApunteTipo.Width = AnchoMayorGrande + 5
        Me.cboApunteTipo.Enabled = bEsVisibleControlesANew
        Me.cboEstatus.Top = DesdeLeft
        Me.cboEstatus.Left = Me.cboApunteTipo.Left + Me.cboApunteTipo.Width + IncrHorz
        Me.cboEstatus.Width = AnchoMayorGrande + 5
        If (Not (Me._apunte Is Nothing)) Then
            ' For a stored entry, status stays editable only when the entry is a Cobro or Pago;
            ' for a new entry it follows the mode. ManejarTipoCobroOPago and
            ' ManejarTipoTransferenciaOAjuste change it again when the type group changes.
            Me.cboEstatus.Enabled = ((Me._apunte.IdapunteTipo = enDBApunteTipo.Cobros) Or _
                                    (Me._apunte.IdapunteTipo = enDBApunteTipo.Pagos)) And _
                                    bEsVisibleControlesANew
        Else
            Me.cboEstatus.Enabled = bEsVisibleControlesANew
        End If
        ' Segundo renglón de arriba a bajo
        Me.cbeConcepto.Top = DesdeLeft + IncVert
        Me.cbeConcepto.Left = IncHorzEntidad * 2
        Me.cbeConcepto.Enabled = bEsVisibleControlesANew
        ' Exactly one concept control is visible. The editable cbeConcepto is used when the
        ' company allows free-text concepts, otherwise the drop-down cboConcepto; both sit at the
        ' same position.
        Me.cbeConcepto.Visible = bEsConceptoLibreTexto
        Me.cboConcepto.Top = DesdeLeft + IncVert
        Me.cboConcepto.Left = IncHorzEntidad * 2
        Me.cboConcepto.Enabled = bEsVisibleControlesANew
        Me.cboConcepto.Visible = Not bEsConceptoLibreTexto
        If BEsFacturaVisible Then
            ' The concept field is 1.5 columns wide. When the add-concept button shows, half a gap
            ' plus the button width is taken off: 322.5 − (5 + 32) = 285.5 with a gap of 10 and a
            ' 32-wide button, which CInt rounds to 286. Without the button, half a gap is added
            ' instead.
            Me.cbeConcepto.Width = CInt((AnchoMayorGrande * 1.5) - ((IncrHorz / 2) + Me.btnAgregarConcepto.Width))
            Me.cboConcepto.Width = CInt((AnchoMayorGrande * 1.5) - ((IncrHorz / 2) + Me.btnAgregarConcepto.Width))
        Else
            Me.cbeConcepto.Width = CInt((AnchoMayorGrande * 1.5) + (IncrHorz / 2))
            Me.cboConcepto.Width = CInt((AnchoMayorGrande * 1.5) + (IncrHorz / 2))
        End If
        Me.btnAgregarConcepto.Top = DesdeLeft + IncVert
        Me.btnAgregarConcepto.Left = Me.cbeConcepto.Left + Me.cbeConcepto.Width + IncrHorz
        Me.btnAgregarConcepto.Enabled = bEsVisibleControlesANew
        Me.btnAgregarConcepto.Visible = BEsFacturaVisible
        If BEsFacturaVisible Then
            ' The client/provider field follows the add-concept button when that button is shown,
            ' otherwise it follows the concept field directly.
            Me.cboClienteProveedor.Left = Me.btnAgregarConcepto.Left + Me.btnAgregarConcepto.Width + IncrHorz
        Else
            Me.cboClienteProveedor.Left = Me.cbeConcepto.Left + Me.cbeConcepto.Width + IncrHorz
        End If
        Me.cboClienteProveedor.Top = DesdeLeft + IncVert
        ' Like the concept field, the client/provider field is 1.5 columns minus half a gap and
        ' the width of its own add button, which sits right after it.
        Me.cboClienteProveedor.Width = CInt((AnchoMayorGrande * 1.5) - ((IncrHorz / 2) + Me.btnAgregarClienteOProveedor.Width))
        Me.cboClienteProveedor.Enabled = bEsVisibleControlesANew
        Me.btnAgregarClienteOProveedor.Top = DesdeLeft + IncVert
        Me.btnAgregarClienteOProveedor.Left = Me.cboClienteProveedor.Left + Me.cboClienteProveedor.Width + IncrHorz
        Me.btnAgregarClienteOProveedor.Enabled = bEsVisibleControlesANew
        ' Renglón de tres.
        Me.txtNroPlan.Top = DesdeLeft + (IncVert * 2)
        Me.txtNroPlan.Width = 60
        Me.txtNroPlan.Enabled = False
        ' The plan-number box is never editable; it only shows which repetition of the plan this
        ' entry is.
        Me.txtNroPlan.Visible = bEsVisibleValor
        If bEsVisibleValor Then
            ' With a plan link, the third row also fits the 60-wide plan box. Each column gets
            ' three quarters of a base column minus a quarter gap and a quarter of (plan box +
            ' gap): 161.25 − 2.5 − 17.5 = 141.25, which becomes 141 with a gap of 10.
            AnchoTercio = CInt(((AnchoMayorGrande * 3) / 4) - (IncrHorz / 4) - ((Me.txtNroPlan.Width + IncrHorz) / 4))
            Me.cboEntidadTipo.Top = DesdeLeft + (IncVert * 2)
            Me.cboEntidadTipo.Left = IncHorzEntidad * 2
            Me.cboEntidadTipo.Width = AnchoTercio
            Me.cboEntidadTipo.Enabled = bEsVisibleControlesANew
            Me.cboEntidadOrigen.Top = DesdeLeft + (IncVert * 2)
            Me.cboEntidadOrigen.Left = Me.cboEntidadTipo.Left + Me.cboEntidadTipo.Width + IncrHorz
            Me.cboEntidadOrigen.Width = AnchoTercio
            Me.cboEntidadOrigen.Enabled = bEsVisibleControlesANew
            Me.cboEntidadDestino.Top = DesdeLeft + (IncVert * 2)
            ' Origin and destination start at the same position. Only transfers show the origin,
            ' and LlevarEntidadPorTransferencia then moves both combos apart.
            Me.cboEntidadDestino.Left = Me.cboEntidadTipo.Left + Me.cboEntidadTipo.Width + IncrHorz
            Me.cboEntidadDestino.Width = AnchoTercio
            Me.cboEntidadDestino.Enabled = bEsVisibleControlesANew
            Me.txtSaldo.Top = DesdeLeft + (IncVert * 2)
            Me.txtSaldo.Left = Me.cboEntidadDestino.Left + Me.cboEntidadDestino.Width + IncrHorz
            Me.txtSaldo.Width = AnchoTercio
            Me.txtSaldo.Enabled = bEsVisibleControlesANew
            Me.txtFactura.Top = DesdeLeft + (IncVert * 2)
            Me.txtFactura.Left = Me.txtSaldo.Left + Me.txtSaldo.Width + IncrHorz
            Me.txtFactura.Width = AnchoTercio
        Else
            ' Without a plan link the same three-quarter width is used without the plan-box share:
            ' 161.25 − 2.5 = 158.75, which becomes 159 with a gap of 10.
            AncoToltalDosTercios = CInt(((AnchoMayorGrande * 3) / 4) - (IncrHorz / 4))
            Me.cboEntidadTipo.Top = DesdeLeft + (IncVert * 2)
            Me.cboEntidadTipo.Left = IncHorzEntidad * 2
            Me.cboEntidadTipo.Width = AncoToltalDosTercios
            Me.cboEntidadTipo.Enabled = bEsVisibleControlesANew
            Me.cboEntidadOrigen.Top = DesdeLeft + (IncVert * 2)
            Me.cboEntidadOrigen.Left = Me.cboEntidadTipo.Left + Me.cboEntidadTipo.Width + IncrHorz
            Me.cboEntidadOrigen.Width = AncoToltalDosTercios
            Me.cboEntidadOrigen.Enabled = bEsVisibleControlesANew
            Me.cboEntidadDestino.Top = DesdeLeft + (IncVert * 2)
            Me.cboEntidadDestino.Left = Me.cboEntidadTipo.Left + Me.cboEntidadTipo.Width + IncrHorz
            Me.cboEntidadDestino.Width = AncoToltalDosTercios
            Me.cboEntidadDestino.Enabled = bEsVisibleControlesANew
            Me.txtSaldo.Top = DesdeLeft + (IncVert * 2)
            Me.txtSaldo.Left = Me.cboEntidadDestino.Left + Me.cboEntidadDestino.Width + IncrHorz
            Me.txtSaldo.Width = AncoToltalDosTercios
            Me.txtSaldo.Enabled = bEsVisibleControlesANew
            Me.txtFactura.Top = DesdeLeft + (IncVert * 2)
            Me.txtFactura.Left = Me.txtSaldo.Left + Me.txtSaldo.Width + IncrHorz
            Me.txtFactura.Width = AncoToltalDosTercios
        End If
        ' The plan-number box goes at the end of the third row, after the invoice box, whichever
        ' width branch ran.
        Me.txtNroPlan.Left = Me.txtFactura.Left + Me.txtFactura.Width + IncrHorz
        If (Not (Me._apunte Is Nothing)) Then
            ' The invoice follows the same rule as the status: for a stored entry it is editable
            ' only for Cobros and Pagos, and for a new entry it follows the mode.
            Me.txtFactura.Enabled = ((Me._apunte.IdapunteTipo = enDBApunteTipo.Cobros) Or _
                                    (Me._apunte.IdapunteTipo = enDBApunteTipo.Pagos)) And _
                                    bEsVisibleControlesANew
        Else
            Me.txtFactura.Enabled = bEsVisibleControlesANew
        End If

        ' Tercer renglón de arriba a bajo.
        Me.txtNotas.Top = DesdeLeft + (IncVert * 3)
        Me.txtNotas.Left = IncHorzEntidad * 2
        ' The notes box spans the whole row: three base columns plus the two gaps between them.
        Me.txtNotas.Width = AnchoMayorGrande * 3 + (IncrHorz * 2)
        Me.txtNotas.Enabled = bEsVisibleControlesANew

        ' Set the form size
        Me.Width = (IncHorzEntidad * 4) + _
                    (AnchoMayorGrande * 3) + _
                    (IncrHorz * 2)

        'Heigth
        Me.Height = Me.txtNotas.Top + _
                Me.txtNotas.Height + _
                AltoCampoNormal + _
                (IncHorzEntidad * 3)

    End Sub
    ''' <summary>
    ''' Draws the title above each field through PantallaBackgroundPaint.LlevarTextoTitulo. The
    ''' Boolean passed mirrors the required flag that the matching validator receives in
    ''' InicializarValidacion. Both are derived from the stored entry because no type change has
    ''' been handled yet.
    ''' </summary>
    Private Sub InicializarCamposTitulos()
        Dim bEsRequeridoFactura As Boolean = False
        Dim bEsRequeridoImporta As Boolean = False
        Dim bEsRequeridoFacturaEnPeriodoActual As Boolean = False
        Dim bEsConceptoLibreTexto As Boolean = False

        bEsConceptoLibreTexto = SistemaPreferencias.EmpresaSeleccionada.ParametroConceptoPermiteLibreTexto

        If (Not (Me._apunte Is Nothing)) Then
            ' Despite its name, this is True when the entry is linked to a plan; here it only
            ' decides whether the plan-number box gets a title.
            bEsRequeridoFactura = Me._apunte.TestCurrentFieldValueForNull(ApunteFieldIndex.Idplan) = False
            ' The client/provider title depends on the stored type only when the entry is a Cobro
            ' or a Pago.
            bEsRequeridoImporta = (Me._apunte.IdapunteTipo = enDBApunteTipo.Cobros) Or _
                                    (Me._apunte.IdapunteTipo = enDBApunteTipo.Pagos)
            ' The invoice is marked mandatory only when the company requires invoices, the entry
            ' is a Cobro or Pago, and its status is VencidoNormal. The type handler recomputes
            ' this later from the selected type and status.
            bEsRequeridoFacturaEnPeriodoActual = (SistemaPreferencias.EmpresaSeleccionada.ParametroFacturaObligatoriaParaApuntes And _
                    ((Me._apunte.IdapunteTipo = enDBApunteTipo.Cobros) Or (Me._apunte.IdapunteTipo = enDBApunteTipo.Pagos)) And _
                    (Me._apunte.IdapunteEstatus = enDBApunteEstatus.VencidoNormal))
        Else
            bEsRequeridoFactura = False
            bEsRequeridoImporta = False
            bEsRequeridoFacturaEnPeriodoActual = False
        End If

        ' Fecha.
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.dtpFecha, SoporteDeIdiomas.TomarTexto(12016), False)
        ' Tipo, Estatus y Concepto
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboApunteTipo, SoporteDeIdiomas.TomarTexto(12023), True)
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboEstatus, SoporteDeIdiomas.TomarTexto(12025), True)
        If bEsConceptoLibreTexto Then
            ' The concept title goes to whichever concept control is visible, and the hidden one
            ' gets an empty, unmarked title. The required mark is set only for a stored entry;
            ' LlevarConceptoPorComboBox moves the marks once the form is initialized.
            Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cbeConcepto, SoporteDeIdiomas.TomarTexto(12024), Not (Me._apunte Is Nothing))
            Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboConcepto, String.Empty, False)
        Else
            Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cbeConcepto, String.Empty, False)
            Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboConcepto, SoporteDeIdiomas.TomarTexto(12024), Not (Me._apunte Is Nothing))
        End If
        Me.ttBase.SetToolTip(Me.btnAgregarConcepto, SoporteDeIdiomas.TomarTexto(13007))
        ' cliente.
        If bEsRequeridoImporta = False Then
            ' A new entry, or any type other than Cobros and Pagos, gets the neutral title with no
            ' required mark. Cobros use text 12019, Pagos use text 12020, and both take their
            ' required mark from the company's client-or-provider-mandatory parameter.
            Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboClienteProveedor, SoporteDeIdiomas.TomarTexto(12021), bEsRequeridoImporta)
        Else
            If Me._apunte.IdapunteTipo = enDBApunteTipo.Cobros Then
                Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboClienteProveedor, SoporteDeIdiomas.TomarTexto(12019), SistemaPreferencias.EmpresaSeleccionada.ParametroClienteYProveedorObligatorioParaApuntes)
            ElseIf Me._apunte.IdapunteTipo = enDBApunteTipo.Pagos Then
                Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboClienteProveedor, SoporteDeIdiomas.TomarTexto(12020), SistemaPreferencias.EmpresaSeleccionada.ParametroClienteYProveedorObligatorioParaApuntes)
            Else
                Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboClienteProveedor, SoporteDeIdiomas.TomarTexto(12021), SistemaPreferencias.EmpresaSeleccionada.ParametroClienteYProveedorObligatorioParaApuntes)
            End If
        End If
        ' The add-client/provider tooltip starts empty; LlevarClientesPorCobro and
        ' LlevarProveedoresPorPago fill it with the wording for the selected type.
        Me.ttBase.SetToolTip(Me.btnAgregarClienteOProveedor, String.Empty)
        ' Entidad.
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboEntidadTipo, SoporteDeIdiomas.TomarTexto(12049), Not (Me._apunte Is Nothing))
        ' A stored transfer titles both destination and origin as required. Other stored types
        ' give the destination its usual title and leave the origin untitled. A new entry marks
        ' nothing until a type is handled after initialization.
        If Not (Me._apunte Is Nothing) Then
            If Me._apunte.IdapunteTipo = enDBApunteTipo.Transferencia Then
                Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboEntidadDestino, SoporteDeIdiomas.TomarTexto(12050), True)
                Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboEntidadOrigen, SoporteDeIdiomas.TomarTexto(12051), True)
            Else
                Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboEntidadDestino, SoporteDeIdiomas.TomarTexto(12018), True)
                Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboEntidadOrigen, String.Empty, False)
            End If
        Else
            Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboEntidadDestino, SoporteDeIdiomas.TomarTexto(12018), False)
            Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboEntidadOrigen, String.Empty, False)
        End If
        ' Valor.
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtSaldo, SoporteDeIdiomas.TomarTexto(12026), True)
        ' Factura.
        If (Not (Me._apunte Is Nothing)) Then
            ' Only Cobros and Pagos carry an invoice, so any other stored type gets an empty
            ' invoice title.
            If (Me._apunte.IdapunteTipo = enDBApunteTipo.Cobros) Or (Me._apunte.IdapunteTipo = enDBApunteTipo.Pagos) Then
                Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtFactura, SoporteDeIdiomas.TomarTexto(12027), bEsRequeridoFacturaEnPeriodoActual)
            Else
                Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtFactura, String.Empty, False)
            End If
        Else
            Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtFactura, SoporteDeIdiomas.TomarTexto(12027), bEsRequeridoFacturaEnPeriodoActual)
        End If
        ' Nro. Plan.
        If bEsRequeridoFactura Then
            ' The plan-number title exists only for plan-linked entries, matching the box's
            ' visibility in InicializarControlesPosicion.
            Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtNroPlan, SoporteDeIdiomas.TomarTexto(12037), False)
        End If
        ' Notas.
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtNotas, SoporteDeIdiomas.TomarTexto(12014), False)

    End Sub
    ''' <summary>
    ''' Registers one validator per field through CampoValidacionAgregar, passing the same title
    ''' text id that InicializarCamposTitulos uses. In Visualizar none are registered, which is why
    ''' Validar returns True there before touching them.
    ''' </summary>
    Private Sub InicializarValidacion()
        Dim bEsRequeridoImporta As Boolean = False
        Dim bEsRequeridoFacturaEnPeriodoActual As Boolean = False
        Dim bEsConceptoLibreTexto As Boolean = False

        bEsConceptoLibreTexto = SistemaPreferencias.EmpresaSeleccionada.ParametroConceptoPermiteLibreTexto

        If Me.ModoPantalla <> IBackgroundSkinBase.enModoPantalla.Visualizar Then
            If (Not (Me._apunte Is Nothing)) Then
                ' These two flags repeat the title rules above, so the required marks and the
                ' validators agree at startup.
                bEsRequeridoImporta = (Me._apunte.IdapunteTipo = enDBApunteTipo.Cobros) Or _
                                        (Me._apunte.IdapunteTipo = enDBApunteTipo.Pagos)
                bEsRequeridoFacturaEnPeriodoActual = (SistemaPreferencias.EmpresaSeleccionada.ParametroFacturaObligatoriaParaApuntes And _
                    ((Me._apunte.IdapunteTipo = enDBApunteTipo.Cobros) Or (Me._apunte.IdapunteTipo = enDBApunteTipo.Pagos)) And _
                    (Me._apunte.IdapunteEstatus = enDBApunteEstatus.VencidoNormal))
            Else
                bEsRequeridoImporta = False
                bEsRequeridoFacturaEnPeriodoActual = False
            End If

            '   Fecha
            Call Me.CampoValidacionAgregar(New CampoValidacionComboBoxCalendario(Me, Me.errProveedor, Me.dtpFecha, 12016), True)
            '   Tipo
            Me.CampoValidacionAgregar(New CampoValidacionComboBoxDropDownList(Me, Me.errProveedor, Me.cboApunteTipo, 12023, Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Agregar, True), True)
            '   Estatus
            Me.CampoValidacionAgregar(New CampoValidacionComboBoxDropDownList(Me, Me.errProveedor, Me.cboEstatus, 12025, False, True), True)
            ' Concepto.
            If bEsConceptoLibreTexto Then
                ' Both concept controls get a validator. The hidden one is registered with title
                ' id -1, as not required, and with a final False argument. The visible one is
                ' required only for a stored entry until LlevarConceptoPorComboBox reassigns the
                ' requirement after initialization.
                Me.CampoValidacionAgregar(New CampoValidacionComboBoxEscribir(Me, Me.errProveedor, CampoValidacionBase.enValidacionTipo.AlphaNumerico, Me.cbeConcepto, 12024, Not (Me._apunte Is Nothing), 99), True)
                Me.CampoValidacionAgregar(New CampoValidacionComboBoxDropDownList(Me, Me.errProveedor, Me.cboConcepto, -1, False, False), False)
            Else
                Me.CampoValidacionAgregar(New CampoValidacionComboBoxEscribir(Me, Me.errProveedor, CampoValidacionBase.enValidacionTipo.AlphaNumerico, Me.cbeConcepto, -1, False, 99), False)
                Me.CampoValidacionAgregar(New CampoValidacionComboBoxDropDownList(Me, Me.errProveedor, Me.cboConcepto, 12024, False, Not (Me._apunte Is Nothing)), True)
            End If
            ' Cliente
            If bEsRequeridoImporta = False Then
                ' The client/provider validator follows the same branch as its title: not required
                ' for a new entry or a non-payment type, otherwise governed by the company
                ' parameter.
                Me.CampoValidacionAgregar(New CampoValidacionComboBoxDropDownList(Me, Me.errProveedor, Me.cboClienteProveedor, 12021, Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Agregar, bEsRequeridoImporta), True)
            Else
                If Me._apunte.IdapunteTipo = enDBApunteTipo.Cobros Then
                    Me.CampoValidacionAgregar(New CampoValidacionComboBoxDropDownList(Me, Me.errProveedor, Me.cboClienteProveedor, 12019, Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Agregar, SistemaPreferencias.EmpresaSeleccionada.ParametroClienteYProveedorObligatorioParaApuntes), True)
                ElseIf Me._apunte.IdapunteTipo = enDBApunteTipo.Pagos Then
                    Me.CampoValidacionAgregar(New CampoValidacionComboBoxDropDownList(Me, Me.errProveedor, Me.cboClienteProveedor, 12020, Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Agregar, SistemaPreferencias.EmpresaSeleccionada.ParametroClienteYProveedorObligatorioParaApuntes), True)
                Else
                    Me.CampoValidacionAgregar(New CampoValidacionComboBoxDropDownList(Me, Me.errProveedor, Me.cboClienteProveedor, 12021, Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Agregar, SistemaPreferencias.EmpresaSeleccionada.ParametroClienteYProveedorObligatorioParaApuntes), True)
                End If
            End If
            ' The add-client/provider button is registered without a title id.
            Me.CampoValidacionAgregar(New CampoValidacionBotone(Me, Me.errProveedor, Me.btnAgregarClienteOProveedor, -1), True)
            ' Entidad.
            Me.CampoValidacionAgregar(New CampoValidacionComboBoxDropDownList(Me, Me.errProveedor, Me.cboEntidadTipo, 12049, False, False), True)
            Me.CampoValidacionAgregar(New CampoValidacionComboBoxDropDownList(Me, Me.errProveedor, Me.cboEntidadDestino, 12050, False, False), True)
            If Not (Me._apunte Is Nothing) Then
                ' The origin validator is required and registered with True only for a stored
                ' transfer; every other case registers it as not required with False.
                If Me._apunte.IdapunteTipo = enDBApunteTipo.Transferencia Then
                    Me.CampoValidacionAgregar(New CampoValidacionComboBoxDropDownList(Me, Me.errProveedor, Me.cboEntidadOrigen, 12051, False, True), True)
                Else
                    Me.CampoValidacionAgregar(New CampoValidacionComboBoxDropDownList(Me, Me.errProveedor, Me.cboEntidadOrigen, 12051, False, False), False)
                End If
            Else
                Me.CampoValidacionAgregar(New CampoValidacionComboBoxDropDownList(Me, Me.errProveedor, Me.cboEntidadOrigen, 12051, False, False), False)
            End If
            ' Valor.
            Me.CampoValidacionAgregar(New CampoValidacionTextBox(Me, Me.errProveedor, CampoValidacionBase.enValidacionTipo.Decimal, Me.txtSaldo, 12026, True, 30), True)
            ' Factura
            Me.CampoValidacionAgregar(New CampoValidacionTextBox(Me, Me.errProveedor, CampoValidacionBase.enValidacionTipo.AlphaNumerico, Me.txtFactura, 12027, bEsRequeridoFacturaEnPeriodoActual, 199), True)
            ' Notas.
            Me.CampoValidacionAgregar(New CampoValidacionTextBoxMultiline(Me, Me.errProveedor, CampoValidacionBase.enValidacionTipo.AlphaNumerico, Me.txtNotas, 12014, False, 249), True)
        End If

    End Sub
    ''' <summary>
    ''' Attaches the change handlers before the combos are filled. Each handler checks
    ''' EsInitializado, so the filling done by InicializarControles triggers no reaction.
    ''' </summary>
    Private Sub InicializarEventosDePantalla()

        AddHandler Me.cboApunteTipo.OnSelectedItemChanged, AddressOf Me._cboTipoOnSelectedItemChanged
        AddHandler Me.cboEstatus.OnSelectedItemChanged, AddressOf Me._cboEstatusOnSelectedItemChanged
        AddHandler Me.btnAgregarConcepto.OnButtonClicked, AddressOf Me._btnAgregarConceptoOnButtonClicked
        AddHandler Me.btnAgregarClienteOProveedor.OnButtonClicked, AddressOf Me._btnAgregarClienteOProveedorOnButtonClicked
        AddHandler Me.cboEntidadTipo.OnSelectedItemChanged, AddressOf Me._cboEntidadTipoOnSelectedItemChanged

    End Sub
    Private Sub InicializarControles()

        ' Order matters. InicializarApunteTipo ends in ManejarTipo, which sets _actualTipo.
        ' LlevarEntidadTipoYEntidad and LlevarConcepto read _actualTipo and the selected type, so
        ' they must run after it.
        Call Me.InicializarVarias()
        Call Me.InicializarApunteFecha()
        Call Me.InicializarApunteTipo()
        Call Me.InicializarApunteEstatus()
        ' True loads the entity type, origin and destination lists as well as applying the layout
        ' for the current type.
        Call Me.LlevarEntidadTipoYEntidad(True)
        If Not (Me._apunte Is Nothing) Then
            ' Passing the stored concept text makes LlevarConceptoPorComboBox select it, or insert
            ' it in brackets at the top when it is no longer offered for the type.
            Call Me.LlevarConcepto(True, Me._apunte.ConceptoApunte)
        Else
            Call Me.LlevarConcepto(True, String.Empty)
        End If
        ' Runs last because it reads the selected type to decide between the client list, the
        ' provider list or a disabled field.
        Call Me.InicializarClienteOProveedor()

    End Sub
    ''' <summary>
    ''' Copies the plain text fields from the entry. NULL columns become empty text, and a new entry
    ''' clears every field.
    ''' </summary>
    Private Sub InicializarVarias()

        If Not (Me._apunte Is Nothing) Then
            ' The amount is formatted with PresentacionNumeros.GetDoubleAsString; Validar and the
            ' save methods parse it back with GetStringAsDouble.
            Me.txtSaldo.Text = PresentacionNumeros.GetDoubleAsString(Me._apunte.SaldoApunte, True)
            If Me._apunte.TestCurrentFieldValueForNull(ApunteFieldIndex.NroVezPlanApunte) Then
                Me.txtNroPlan.Text = String.Empty
            Else
                Me.txtNroPlan.Text = Me._apunte.NroVezPlanApunte.ToString()
            End If
            If Me._apunte.TestCurrentFieldValueForNull(ApunteFieldIndex.FacturaApunte) Then
                Me.txtFactura.Text = String.Empty
            Else
                Me.txtFactura.Text = Me._apunte.FacturaApunte
            End If
            If Me._apunte.TestCurrentFieldValueForNull(ApunteFieldIndex.NotasApunte) Then
                Me.txtNotas.Text = String.Empty
            Else
                Me.txtNotas.Text = Me._apunte.NotasApunte
            End If
        Else
            Me.txtSaldo.Text = String.Empty
            Me.txtNroPlan.Text = String.Empty
            Me.txtFactura.Text = String.Empty
            Me.txtNotas.Text = String.Empty
        End If

    End Sub
    ''' <summary>
    ''' A stored entry opens on its own date and a new one on the start date. Whatever dtpFecha
    ''' reports after Initialize becomes _dtOriginalFecha, the reference for every later "date
    ''' changed" test.
    ''' </summary>
    Private Sub InicializarApunteFecha()

        If Not (Me._apunte Is Nothing) Then
            Call Me.dtpFecha.Initialize(Me._apunte.FechaApunte)
        Else
            Call Me.dtpFecha.Initialize(Me._dtInicialFecha)
        End If
        Me._dtOriginalFecha = Me.dtpFecha.DiaSelecionado

    End Sub
    ''' <summary>
    ''' Fills the type combo with only the types the user may pick, selects the stored type, and
    ''' ends with ManejarTipo, which sets the date range, enabled states and _actualTipo.
    ''' </summary>
    Private Sub InicializarApunteTipo()
        Dim oItem As ApunteTipoEntity = Nothing
        Dim apuntesTipos As ApunteTipoCollection = Nothing
        Dim iActivo As Integer = -1
        Dim bAgregar As Boolean = False
        Dim bPuedeCambiarTipo As Boolean = False
        Dim iNroEntidadesCliente As Integer = -1
        Dim iNroEntidadesProveedor As Integer = -1

        bAgregar = False
        bPuedeCambiarTipo = False
        iNroEntidadesCliente = -1
        iNroEntidadesProveedor = -1

        ' BeginUpdate/EndUpdate bracket the refill so the combo is redrawn once, and the index
        ' returned by AgregarItem is selected only after EndUpdate.
        Call Me.cboApunteTipo.BeginUpdate()
        Call Me.cboApunteTipo.Clear()

        apuntesTipos = SoporteApunte.ObtenerApunteTipos()
        If Not (Me._apunte Is Nothing) Then
            ' Despite its name, this is True when the stored entry is linked to a plan. In that
            ' case Transferencia, Ajuste and EntreMisCuentas are left out of the list.
            bPuedeCambiarTipo = Me._apunte.TestCurrentFieldValueForNull(ApunteFieldIndex.Idplan) = False
        End If
        ' Client and institution entity counts decide below whether a transfer can be offered at
        ' all.
        iNroEntidadesCliente = SoporteEntidades.ObtenerEntidadContarParaEntidadTipo(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, enDBEntidadTipo.Cliente, False)
        iNroEntidadesProveedor = SoporteEntidades.ObtenerEntidadContarParaEntidadTipo(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, enDBEntidadTipo.Intitucion, False)
        For Each oItem In apuntesTipos
            If oItem.IdapunteTipo = enDBApunteTipo.Transferencia Or _
                    oItem.IdapunteTipo = enDBApunteTipo.Ajuste Or _
                    oItem.IdapunteTipo = enDBApunteTipo.EntreMisCuentas Then
                ' Transferencia, Ajuste and EntreMisCuentas need the accounting permission, or
                ' Visualizar mode so a stored entry still shows its own type, and they also need
                ' the entry to have no plan link. Every other type is always added.
                bAgregar = (SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.ManejarContabilidad) Or _
                            Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Visualizar) And _
                            (Not bPuedeCambiarTipo)
            Else
                bAgregar = True
            End If
            ' A transfer needs more than one entity across clients and institutions. For example,
            ' one client and one institution give 2 and allow it, while a single client gives 1
            ' and hides it. For a stored entry that already is a transfer, the option is kept
            ' whatever the counts.
            If bAgregar And oItem.IdapunteTipo = enDBApunteTipo.Transferencia Then
                If Not (Me._apunte Is Nothing) Then
                    bAgregar = (bAgregar And (iNroEntidadesCliente + iNroEntidadesProveedor > 1)) Or _
                                (Me._apunte.IdapunteTipo = enDBApunteTipo.Transferencia)
                Else
                    bAgregar = bAgregar And ((iNroEntidadesCliente + iNroEntidadesProveedor) > 1)
                End If
            End If
            If bAgregar Then
                If Not (Me._apunte Is Nothing) Then
                    If oItem.IdapunteTipo = Me._apunte.IdapunteTipo Then
                        ' Only the index of the stored type is kept, so that type can be selected
                        ' after EndUpdate. If that type was filtered out, nothing is selected.
                        iActivo = Me.cboApunteTipo.AgregarItem(New SimpleItem(oItem.IdidiomaApunteTipo, SoporteDeIdiomas.TomarTexto(oItem.IdidiomaApunteTipo), oItem.IdapunteTipo))
                    Else
                        Call Me.cboApunteTipo.AgregarItem(New SimpleItem(oItem.IdidiomaApunteTipo, SoporteDeIdiomas.TomarTexto(oItem.IdidiomaApunteTipo), oItem.IdapunteTipo))
                    End If
                Else
                    Call Me.cboApunteTipo.AgregarItem(New SimpleItem(oItem.IdidiomaApunteTipo, SoporteDeIdiomas.TomarTexto(oItem.IdidiomaApunteTipo), oItem.IdapunteTipo))
                End If
            End If
        Next

        Call Me.cboApunteTipo.EndUpdate()

        ' With no stored type in the list, the combo stays unselected and ManejarTipo takes its
        ' no-selection path.
        If iActivo >= 0 Then
            Me.cboApunteTipo.SelectedIndex = iActivo
        End If

        ' Manejar tipo para sacar el tipo "None" si es que hay uno y deshabilitar el combo de si los diferentes Apuntes Tipos
        '   para evitar crear/editar un apunte sin Tipo.
        Call Me.ManejarTipo()

    End Sub
    ''' <summary>
    ''' Fills the status combo with every status and selects either the stored status or, for a new
    ''' entry, Pendiente.
    ''' </summary>
    Private Sub InicializarApunteEstatus()
        Dim oItem As ApunteEstatusEntity = Nothing
        Dim apuntesEstatuses As ApunteEstatusCollection = Nothing
        Dim iActivo As Integer = -1

        Call Me.cboEstatus.BeginUpdate()
        Call Me.cboEstatus.Clear()

        apuntesEstatuses = SoporteApunte.ObtenerApunteEstatuses()

        For Each oItem In apuntesEstatuses
            If Not (Me._apunte Is Nothing) Then
                ' The stored status is both selected and remembered as _originalEstatus; the later
                ' rules on Aplazado and Cancelado detect a change by comparing against it.
                If oItem.IdapunteEstatus = Me._apunte.IdapunteEstatus Then
                    iActivo = Me.cboEstatus.AgregarItem(New SimpleItem(oItem.IdidiomaApunteEstatus, SoporteDeIdiomas.TomarTexto(oItem.IdidiomaApunteEstatus), oItem.IdapunteEstatus))
                    ' Guardar cual es el estatus original, para revisar en la validación.
                    Me._originalEstatus = CType(Me._apunte.IdapunteEstatus, enDBApunteEstatus)
                Else
                    Call Me.cboEstatus.AgregarItem(New SimpleItem(oItem.IdidiomaApunteEstatus, SoporteDeIdiomas.TomarTexto(oItem.IdidiomaApunteEstatus), oItem.IdapunteEstatus))
                End If
            Else
                ' New entries default to Pendiente; if that status is missing, nothing is
                ' selected.
                If oItem.IdapunteEstatus = enDBApunteEstatus.Pendiente Then
                    iActivo = Me.cboEstatus.AgregarItem(New SimpleItem(oItem.IdidiomaApunteEstatus, SoporteDeIdiomas.TomarTexto(oItem.IdidiomaApunteEstatus), oItem.IdapunteEstatus))
                Else
                    Call Me.cboEstatus.AgregarItem(New SimpleItem(oItem.IdidiomaApunteEstatus, SoporteDeIdiomas.TomarTexto(oItem.IdidiomaApunteEstatus), oItem.IdapunteEstatus))
                End If
            End If
        Next
        Call Me.cboEstatus.EndUpdate()

        If iActivo >= 0 Then
            Me.cboEstatus.SelectedIndex = iActivo
        End If

    End Sub
    ''' <summary>
    ''' Reloads the client or provider list with the stored party preselected. The ID stays -1,
    ''' meaning no selection, for a new entry, for a NULL column or for any other type.
    ''' </summary>
    Private Sub InicializarClienteOProveedor()
        Dim iIDSelecionado As Integer = -1

        If (Not (Me._apunte Is Nothing)) Then
            If Me._apunte.IdapunteTipo = enDBApunteTipo.Cobros Then
                If Me._apunte.TestCurrentFieldValueForNull(ApunteFieldIndex.Idcliente) = False Then
                    iIDSelecionado = Me._apunte.Idcliente.Value
                End If
            ElseIf Me._apunte.IdapunteTipo = enDBApunteTipo.Pagos Then
                If Me._apunte.TestCurrentFieldValueForNull(ApunteFieldIndex.Idproveedor) = False Then
                    iIDSelecionado = Me._apunte.Idproveedor.Value
                End If
            End If

        End If

        Call Me.LlevarClienteProveedor(iIDSelecionado)

    End Sub
    ''' <summary>
    ''' Reacts to a user type change. It recomputes whether the invoice is mandatory (company rule,
    ''' VencidoNormal status, Cobros or Pagos), clears any invoice error, and lets ManejarTipo
    ''' rebuild the dependent controls. All of this runs under _bEsActualizado, so events raised
    ''' during the rebuild, such as the status being forced for transfers, are ignored.
    ''' </summary>
    Private Sub _cboTipoOnSelectedItemChanged(ByVal sender As MimeNix.GTComboBoxDropDownList, ByVal item As SimpleItem)

        If Me.EsInitializado And Not Me._bEsActualizado Then
            ' Set before anything else so the status and entity-type handlers stay silent while
            ' this handler changes their combos.
            Me._bEsActualizado = True
            If SistemaPreferencias.EmpresaSeleccionada.ParametroFacturaObligatoriaParaApuntes And _
                    Me.cboEstatus.SelectedItem.ItemID = enDBApunteEstatus.VencidoNormal And _
                    (item.ItemID = enDBApunteTipo.Cobros Or item.ItemID = enDBApunteTipo.Pagos) Then
                ' Validator and title are switched together so the required mark on screen always
                ' matches what Validar will enforce.
                Me.CampoValidacionEsRequeridoLlevar(Me.txtFactura, True)
                Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtFactura, SoporteDeIdiomas.TomarTexto(12027), True)
                Me.Invalidate()
            Else
                Me.CampoValidacionEsRequeridoLlevar(Me.txtFactura, False)
                Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtFactura, SoporteDeIdiomas.TomarTexto(12027), False)
                Me.Invalidate()
            End If
            ' Limpiar cualquier Errorprovider.
            Me.errProveedor.SetError(Me.txtFactura, String.Empty)
            ' ManejarTipo runs after the invoice rule so its own status forcing for transfers does
            ' not alter the invoice decision made here.
            Call Me.ManejarTipo()
            ' Cleared after ManejarTipo returns, so later user changes are handled again.
            Me._bEsActualizado = False
        End If

    End Sub
    ''' <summary>
    ''' Reacts only to user status changes made outside a type rebuild. It clears the date error
    ''' that Validar's postponement rule may have set, then recomputes whether the invoice is
    ''' mandatory and clears any invoice error.
    ''' </summary>
    Private Sub _cboEstatusOnSelectedItemChanged(ByVal sender As MimeNix.GTComboBoxDropDownList, ByVal item As SimpleItem)

        If Me.EsInitializado And Not Me._bEsActualizado Then

            ' Delegates to ManejarEstatus so the stale date error is removed before the invoice
            ' rule is applied.
            Call Me.ManejarEstatus(Me._actualTipo)

            ' Cambiar la obligatoriedad de la Factura.
            If SistemaPreferencias.EmpresaSeleccionada.ParametroFacturaObligatoriaParaApuntes And _
                    item.ItemID = enDBApunteEstatus.VencidoNormal Then
                Me.CampoValidacionEsRequeridoLlevar(Me.txtFactura, True)
                Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtFactura, SoporteDeIdiomas.TomarTexto(12027), True)
                Me.Invalidate()
            Else
                Me.CampoValidacionEsRequeridoLlevar(Me.txtFactura, False)
                Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtFactura, SoporteDeIdiomas.TomarTexto(12027), False)
                Me.Invalidate()
            End If
            ' Limpiar cualquier Errorprovider.
            Me.errProveedor.SetError(Me.txtFactura, String.Empty)

        End If

    End Sub
    ''' <summary>
    ''' Opens the concept dialog. If the new concept is active and linked to the currently selected
    ''' type, the concept lists are reloaded and the new concept is selected.
    ''' </summary>
    Private Sub _btnAgregarConceptoOnButtonClicked(ByVal sender As MimeNix.GTBoton)
        Dim frmAgregar As frmConceptoAgregarEditarVisualizar = Nothing
        Dim iApunteTipo As enDBApunteTipo = Nothing
        Dim bEsActivoApuntesTiposConcepto As Boolean = False

        iApunteTipo = enDBApunteTipo.Pagos
        bEsActivoApuntesTiposConcepto = False

        frmAgregar = New frmConceptoAgregarEditarVisualizar()
        frmAgregar.ShowDialog(Me)

        If frmAgregar.ResultadoDePantalla = enResultadoDePantalla.OK Then
            If frmAgregar.Concepto.EsActivoConcepto Then
                ' Reads the selected type to compare against the type links of the new concept;
                ' the loop stops at the first match.
                iApunteTipo = CType(Me.cboApunteTipo.SelectedItem.ItemID, enDBApunteTipo)
                For Each oApuntesTiposConcepto As ConceptoApunteTipoEntity In frmAgregar.Concepto.GetMultiConceptoApunteTipo(True)
                    If oApuntesTiposConcepto.IdapunteTipo = CInt(iApunteTipo) Then
                        bEsActivoApuntesTiposConcepto = True
                        Exit For
                    End If
                Next
                If bEsActivoApuntesTiposConcepto Then
                    ' The text is built as group, colon, space, name, which
                    ' LlevarConceptoPorComboBox compares case-insensitively with
                    ' ConceptoGrupoYnombre. The reload also brings the new concept into the list,
                    ' which did not contain it before.
                    Me.LlevarConcepto(True, frmAgregar.Concepto.ConceptoGrupo.NombreConceptoGrupo & ": " & frmAgregar.Concepto.NombreConcepto)
                End If
            End If

            ' Nadamas para saber afuera de la pantalla se agrego un Concepto.
            Me._bEsAgregadoConceptos = True
        End If
        ' The dialog is disposed here on every path, whether or not it returned OK.
        frmAgregar.Dispose()

    End Sub
    Private Sub _btnAgregarClienteOProveedorOnButtonClicked(ByVal sender As MimeNix.GTBoton)

        ' Cobros add a client and Pagos add a provider; for any other type nothing happens, and
        ' the button is disabled for those types anyway.
        Select Case cboApunteTipo.SelectedItem.ItemID
            Case enDBApunteTipo.Cobros
                Call Me.ManejarAgregarCliente()
            Case enDBApunteTipo.Pagos
                Call Me.ManejarAgregarProveedor()
        End Select

    End Sub
    ''' <summary>
    ''' Reacts to a user change of entity type. It enables the destination once a type is chosen,
    ''' enables the origin only for transfers, and reloads both entity lists under _bEsActualizado.
    ''' </summary>
    Private Sub _cboEntidadTipoOnSelectedItemChanged(ByVal sender As MimeNix.GTComboBoxDropDownList, ByVal item As SimpleItem)

        If Me.EsInitializado And Not Me._bEsActualizado Then

            Me._bEsActualizado = True

            ' Manejar tenemos algo seleccionado.
            If Not (Me.cboEntidadTipo.SelectedItem Is Nothing) Then
                Me.cboEntidadDestino.Enabled = True
                ' Transfers use both ends, so the origin is enabled only while the selected type
                ' is Transferencia.
                Me.cboEntidadOrigen.Enabled = (cboApunteTipo.SelectedItem.ItemID = enDBApunteTipo.Transferencia)
            Else
                Me.cboEntidadDestino.Enabled = False
                Me.cboEntidadOrigen.Enabled = False
            End If

            ' Origin is loaded before destination so LlevarEntidadDestino can see the origin's
            ' selection and avoid choosing the same entity.
            Call Me.LlevarEntidadOrigen()
            Call Me.LlevarEntidadDestino()

            Me._bEsActualizado = False
        End If

    End Sub
    ''' <summary>
    ''' Opens the client dialog in add mode. On OK, the client list is reloaded with the new client
    ''' selected, and its ID is kept for the caller through AgregadoClienteID.
    ''' </summary>
    Private Sub ManejarAgregarCliente()
        Dim frmCliente As frmClienteAgregarEditarVisualizar = Nothing

        frmCliente = New frmClienteAgregarEditarVisualizar(IBackgroundSkinBase.enModoPantalla.Agregar)
        frmCliente.ShowDialog(Me)

        ' Reseleccionar y refecha la Cliente o Proveedor recien agregada.
        If frmCliente.ResultadoDePantalla = enResultadoDePantalla.OK Then
            ' Mandar selecconar el cliente.
            Call Me.LlevarClienteProveedor(frmCliente.Cliente.Idcliente)

            ' Nadamas para saber afuera de la pantalla se agrego un Cliente.
            Me._bEsAgregadoClientes = True
            ' Only the last client added is remembered; adding a second one replaces this ID.
            Me._iAgregadoClienteID = frmCliente.Cliente.Idcliente
        End If
        frmCliente.Dispose()


    End Sub
    ''' <summary>
    ''' Same flow as ManejarAgregarCliente for providers: on OK the provider list is reloaded with
    ''' the new provider selected and its ID is kept for AgregadoProveedorID.
    ''' </summary>
    Private Sub ManejarAgregarProveedor()
        Dim frmProveedor As frmProveedorAgregarEditarVisualizar = Nothing

        frmProveedor = New frmProveedorAgregarEditarVisualizar(IBackgroundSkinBase.enModoPantalla.Agregar)
        frmProveedor.ShowDialog(Me)

        ' Reseleccionar y refecha la Cliente o Proveedor recien agregada.
        If frmProveedor.ResultadoDePantalla = enResultadoDePantalla.OK Then
            ' Mandar selecconar el Proveedor.
            Call Me.LlevarClienteProveedor(frmProveedor.Proveedor.Idproveedor)

            ' Nadamas para saber afuera de la pantalla se agrego un Proveedor.
            Me._bEsAgregadoProveedores = True
            Me._iAgregadoProveedorID = frmProveedor.Proveedor.Idproveedor
        End If
        frmProveedor.Dispose()


    End Sub
    ''' <summary>
    ''' After initialization, clears the error on the date picker, which Validar sets for the
    ''' postponement rule, so a status or type change removes a stale message.
    ''' </summary>
    Private Sub ManejarEstatus(ByVal tipo As enDBApunteTipo)

        If Me.EsInitializado Then
            Me.errProveedor.SetError(Me.dtpFecha, String.Empty)
        End If

    End Sub
    ''' <summary>
    ''' Applies the selected type to the rest of the form: type-group handling (dates, status,
    ''' invoice), the create-plan button, and, after initialization, the concept, client/provider
    ''' and entity lists. tipoActual keeps the type applied before this call so the entity lists are
    ''' rebuilt only when needed.
    ''' </summary>
    Private Sub ManejarTipo()
        Dim tipoActual As enDBApunteTipo = _actualTipo
        Dim bEsCambiadoEstatus As Boolean = True

        If (Not (Me.cboApunteTipo.SelectedItem Is Nothing)) Then
            Select Case Me.cboApunteTipo.SelectedItem.ItemID
                Case enDBApunteTipo.Pagos, enDBApunteTipo.Cobros
                    ' The group handlers compare against the previous _actualTipo, so they act
                    ' only when the type moves into their group, not on a switch within it.
                    Call Me.ManejarTipoCobroOPago()
                Case enDBApunteTipo.Transferencia, enDBApunteTipo.Ajuste, enDBApunteTipo.EntreMisCuentas
                    Call Me.ManejarTipoTransferenciaOAjuste()
            End Select
            ' True when no type had been applied before (_actualTipo is 0). It is used below to
            ' discard the chosen concept instead of keeping it. With no selected type it keeps its
            ' initial True.
            bEsCambiadoEstatus = (Me._actualTipo = 0)
            ' Updated only after the group handlers, because they need the previous type to tell
            ' whether the group changed.
            Me._actualTipo = CType(Me.cboApunteTipo.SelectedItem.ItemID, enDBApunteTipo)
        Else
            ' No se encontro.
            Call Me.ManejarTipoCobroOPago()
        End If

        ' Manejar los botones de la cabecera de la pantalla.
        If (Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Editar) Then
            ' In Editar the create-plan button follows the new type, using the same conditions as
            ' InicializarPantalla: visible only for Cobros and Pagos on entries without a plan.
            If (SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.AgregarApuntes) Or _
                    SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.ManejarEtapas)) And _
                    Me._apunte.TestCurrentFieldValueForNull(ApunteFieldIndex.Idplan) Then
                Me.btnOpcion2.Visible = (_actualTipo = enDBApunteTipo.Cobros) Or _
                    (_actualTipo = enDBApunteTipo.Pagos)
            End If
        End If

        ' During construction InicializarControles loads these lists itself, so this part runs
        ' only for later user changes.
        If Me.EsInitializado Then
            ' Limpiar los campos.
            Call Me.LlevarConcepto(Not bEsCambiadoEstatus, "")
            ' Reloads the list for the new type with nothing selected, or disables it for transfer
            ' and adjustment types.
            Call Me.LlevarClienteProveedor()

            ' The entity type list is rebuilt only when moving into or out of Transferencia, or
            ' from no type to a type. For example, Cobros→Pagos keeps the list and only reapplies
            ' the layout, while Pagos→Transferencia reloads it because transfers use paired items.
            If (tipoActual = enDBApunteTipo.Transferencia And Not (Me._actualTipo = enDBApunteTipo.Transferencia)) Or _
                    (Not (tipoActual = enDBApunteTipo.Transferencia) And Me._actualTipo = enDBApunteTipo.Transferencia) Or _
                    (tipoActual = 0 And Not (Me._actualTipo = 0)) Then
                Call Me.LlevarEntidadTipoYEntidad(True)
            Else
                Call Me.LlevarEntidadTipoYEntidad(False)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Acts only when the previous type was outside Cobros and Pagos, including no type (0), so
    ''' switching between Cobros and Pagos keeps the date range and enabled states. It opens the
    ''' full date range and enables status and invoice unless in Visualizar.
    ''' </summary>
    Private Sub ManejarTipoCobroOPago()
        Dim estado As SimpleItem = Nothing

        If Not (Me._actualTipo = enDBApunteTipo.Cobros) And Not (Me._actualTipo = enDBApunteTipo.Pagos) Then
            ' Manejar la fecha para todo el tiempo de las etapas proyectadas.
            Call Me.ManejarFechaTodosPeriodos()
            ' Habilitar el combo estatus.
            Me.cboEstatus.Enabled = Not (Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Visualizar)
            ' Habilitar el txtFactura.
            Me.txtFactura.Enabled = Not (Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Visualizar)

            If Not (Me.cboApunteTipo.SelectedItem Is Nothing) Then
                ' Passes the newly selected type when there is one, and falls back to the previous
                ' type when the combo has no selection.
                Call Me.ManejarEstatus(CType(Me.cboApunteTipo.SelectedItem.ItemID, enDBApunteTipo))
            Else
                Call Me.ManejarEstatus(Me._actualTipo)
            End If

        End If

    End Sub
    ''' <summary>
    ''' Acts only when entering the transfer/adjustment group from outside it. It forces status
    ''' VencidoNormal, limits the date to the current period, and disables and empties the invoice,
    ''' since these types carry none.
    ''' </summary>
    Private Sub ManejarTipoTransferenciaOAjuste()
        Dim estado As SimpleItem = Nothing

        If Not (Me._actualTipo = enDBApunteTipo.Transferencia) And Not (Me._actualTipo = enDBApunteTipo.Ajuste) And Not (Me._actualTipo = enDBApunteTipo.EntreMisCuentas) Then
            ' Manejar estatus con valor = 3, debido a que exista transferencia o ajuste no importa su estatus, siempre es 3.
            For Each estado In Me.cboEstatus.ListItems
                ' Selecting the item by scanning ListItems leaves the status unchanged if
                ' VencidoNormal is not in the list.
                If estado.ItemID = enDBApunteEstatus.VencidoNormal Then
                    Me.cboEstatus.SelectedItem = estado
                    Exit For
                End If
            Next

            ' Manejar el ComboBox Fecha para permitir ingresar una Fecha
            Call Me.ManejarFechaSoloActualPeriodo()
            'Deshabilitar el combo estatus.
            Me.cboEstatus.Enabled = False
            'Deshabilitar el txtFactura.
            Me.txtFactura.Enabled = False
            ' The emptied text is what Validar sees. Agregar stores an empty invoice for these
            ' types; Editar leaves the stored invoice untouched.
            Me.txtFactura.Text = String.Empty

            Call Me.ManejarEstatus(CType(Me.cboApunteTipo.SelectedItem.ItemID, enDBApunteTipo))
        End If

    End Sub
    ''' <summary>
    ''' Sets the widest date range, used for Cobros and Pagos. The minimum starts at the later of
    ''' the first possible period day and the opening-balance date. It is raised to the first period
    ''' with notifications if that is later, falls back to the current period start when no such
    ''' period exists, and drops to the opening-balance date for users with
    ''' AgregarFechasMenoresAPeriodo.
    ''' </summary>
    Private Sub ManejarFechaTodosPeriodos()
        Dim dtFechaUltimoPeriodoPosiblePrimerDia As Date = New Date
        Dim dtFechaPrimerDia As Date = New Date
        Dim dtPrimerPeriodoTieneNotificacionePrimerDia As Date = New Date
        Dim EmpresaPreferencia As EmpresaSeleccionada = Nothing

        EmpresaPreferencia = SistemaPreferencias.EmpresaSeleccionada
        dtFechaUltimoPeriodoPosiblePrimerDia = EmpresaPreferencia.FechaUltimoPeriodoPosiblePrimerDia
        ' The opening-balance date is a floor: no range starts before it, unless the notification
        ' fallback below replaces the minimum with the current period start.
        If EmpresaPreferencia.FechaPrimerPeriodoPosiblePrimerDia < EmpresaPreferencia.FechaSaldoInicial Then
            dtFechaPrimerDia = EmpresaPreferencia.FechaSaldoInicial
        Else
            dtFechaPrimerDia = EmpresaPreferencia.FechaPrimerPeriodoPosiblePrimerDia
        End If

        ' Buscar el primer Dia Notificado del primero de los periodos, tomando en cuenta el mas viejo posible Periodo.
        dtPrimerPeriodoTieneNotificacionePrimerDia = PeriodoInfo.ObtenerPrimerPeriodoTieneNotificacionePrimerDia(EmpresaPreferencia.Empresa.Idempresa, EmpresaPreferencia.Empresa.FechaPeriodoInicialEmpresa)
        'Si buscamos el valor de 1/1/1900, tomar la del periodo en curso.
        If (dtPrimerPeriodoTieneNotificacionePrimerDia.Year <= 1900) Then
            ' Sacar el valor del periodo en curso, debido a que no hay una tabla de Notification.
            dtFechaPrimerDia = EmpresaPreferencia.FechaPrimerDiaPeriodoEnCurso
        Else
            ' A notified period only ever pushes the minimum later, never earlier.
            If dtFechaPrimerDia < dtPrimerPeriodoTieneNotificacionePrimerDia Then
                dtFechaPrimerDia = dtPrimerPeriodoTieneNotificacionePrimerDia
            End If
        End If

        ' Si el usuario tiene el permiso de agregar Apunte por todo el tiempo, entonces.
        If SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.AgregarFechasMenoresAPeriodo) Then
            ' This permission override comes last, so it replaces every rule above it.
            dtFechaPrimerDia = EmpresaPreferencia.FechaSaldoInicial
        End If

        ' Mandamos a llevar los valores permitidos.
        Me.dtpFecha.FechaMin = dtFechaPrimerDia
        ' The maximum is one year after the first day of the last possible period, minus one day;
        ' a last period starting on the first of January ends the range on the thirty-first of
        ' December of that year.
        Me.dtpFecha.FechaMax = dtFechaUltimoPeriodoPosiblePrimerDia.AddYears(1).AddDays(-1)
    End Sub
    ''' <summary>
    ''' Limits the date to the current period for transfer and adjustment types, using the same
    ''' floors as ManejarFechaTodosPeriodos. If the shown date falls outside the period, the user is
    ''' warned and the date is moved onto the nearest bound.
    ''' </summary>
    Private Sub ManejarFechaSoloActualPeriodo()
        Dim dtFechaMin As Date = New Date
        Dim dtFechaMax As Date = New Date
        Dim dtFechaProvisional As Date = New Date
        Dim dtPrimerPeriodoTieneNotificacionePrimerDia As Date = New Date
        Dim EmpresaPref As EmpresaSeleccionada = Nothing

        EmpresaPref = SistemaPreferencias.EmpresaSeleccionada

        If EmpresaPref.FechaPrimerDiaPeriodoEnCurso < EmpresaPref.FechaSaldoInicial Then
            dtFechaMin = EmpresaPref.FechaSaldoInicial
        Else
            dtFechaMin = EmpresaPref.FechaPrimerDiaPeriodoEnCurso
        End If
        ' The maximum is the last day of the current period, with no extra year as in
        ' ManejarFechaTodosPeriodos.
        dtFechaMax = EmpresaPref.FechaUltimoDiaPeriodoEnCurso

        ' Buscar el primer Dia Notificado del primero de los periodos, tomando en cuenta el mas viejo posible Periodo.
        dtPrimerPeriodoTieneNotificacionePrimerDia = PeriodoInfo.ObtenerPrimerPeriodoTieneNotificacionePrimerDia(EmpresaPref.Empresa.Idempresa, EmpresaPref.Empresa.FechaPeriodoInicialEmpresa)
        'Si buscamos el valor de 1/1/1900, tomar la del periodo en curso.
        If (dtPrimerPeriodoTieneNotificacionePrimerDia.Year <= 1900) Then
            ' Sacar el valor del periodo en curso, debido a que no hay una tabla de Notification.
            dtFechaMin = EmpresaPref.FechaPrimerDiaPeriodoEnCurso
        Else
            ' As in ManejarFechaTodosPeriodos, a notified period can only move the minimum later.
            If dtFechaMin < dtPrimerPeriodoTieneNotificacionePrimerDia Then
                dtFechaMin = dtPrimerPeriodoTieneNotificacionePrimerDia
            End If
        End If

        ' Revisar y valir que el valor que esta seleccionado no sea mayor que los dos valores de dtFechaMin y dtFechaMax.
        If Me.dtpFecha.DiaSelecionado > dtFechaMax Or Me.dtpFecha.DiaSelecionado < dtFechaMin Then
            ' The warning comes before the new range is applied. The clamp picks the last day when
            ' the date is past the end, and the minimum otherwise.
            Call AyudaPantalla.MostrarMensajeModal(Me, Me.Header, SoporteDeIdiomas.TomarTexto(37615), frmMsgBox.enMsgBoxTipo.Advertencia, frmMsgBox.enMsgBoxBotones.OK, "", "", "")
            If Me.dtpFecha.DiaSelecionado > dtFechaMax Then
                dtFechaProvisional = dtFechaMax
            Else
                dtFechaProvisional = dtFechaMin
            End If
        End If

        ' Si el usuario tiene el permiso de agregar Apunte por todo el tiempo, entonces.
        If SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.AgregarFechasMenoresAPeriodo) Then
            ' Users allowed earlier dates get the opening-balance date as minimum, but this
            ' happens after the clamp above has already been decided.
            dtFechaMin = EmpresaPref.FechaSaldoInicial
        End If

        ' Mandamos a llevar los valores permitidos.
        Me.dtpFecha.FechaMin = dtFechaMin
        Me.dtpFecha.FechaMax = dtFechaMax
        ' dtFechaProvisional keeps the default Date value (year 1) unless a clamp happened, so
        ' Year > 1900 means a new date was chosen; focus then goes to the picker.
        If dtFechaProvisional.Year > 1900 Then
            Me.dtpFecha.DiaSelecionado = dtFechaProvisional
            ' Mandar Focus al ComboBox Fecha para que el usuario pueda decidir que tiene que hacer.
            Me.dtpFecha.Focus()
        End If

    End Sub
    ''' <summary>
    ''' With bEvitarReseleccionarActivo True and no strActivoItem, the concept currently chosen is
    ''' kept if the new list still has it. A non-empty strActivoItem names the concept to select
    ''' outright. With no selected type, both concept controls are cleared and disabled.
    ''' </summary>
    Private Sub LlevarConcepto(ByVal bEvitarReseleccionarActivo As Boolean, Optional ByVal strActivoItem As String = "")

        If (Not (Me.cboApunteTipo.SelectedItem Is Nothing)) Then
            ' Manejar los conceptos por ApunteTipo (Cobro, Pago, Ajuste o Transferencia)
            Call Me.LlevarConceptoPorComboBox(bEvitarReseleccionarActivo, strActivoItem)
        Else
            ' Limpiar ConceptoTipos, debido que no hay Apunte Tipo porque esta en modo Todos.
            Call Me.LlevarConceptoPorNingunApunteTipo()
        End If

    End Sub
    ''' <summary>
    ''' Rebuilds both concept controls from the concept view for the selected type. It then
    ''' reselects either the requested text or the one chosen before the rebuild, and reapplies
    ''' enabled states and, after initialization, the required marks.
    ''' </summary>
    Private Sub LlevarConceptoPorComboBox(ByVal bEvitarReseleccionarActivo As Boolean, ByVal strActivoItem As String)
        Dim Vista As ViewConceptoTypedView = Nothing
        Dim Fila As ViewConceptoRow = Nothing
        Dim iActivoIndex As Integer = -1
        Dim bEsConceptoLibreTexto As Boolean = False
        Dim bTienePermisoEditarConceptos As Boolean = False
        Dim strActivoTexto As String = String.Empty

        Fila = Nothing
        iActivoIndex = -1
        bEsConceptoLibreTexto = False
        bTienePermisoEditarConceptos = False
        strActivoTexto = String.Empty

        bEsConceptoLibreTexto = SistemaPreferencias.EmpresaSeleccionada.ParametroConceptoPermiteLibreTexto
        bTienePermisoEditarConceptos = SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.ManejarConceptos) Or _
            SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.ManejarFacturas)

        ' The current choice is captured before Clear wipes it: the typed text in free-text mode,
        ' the selected item name otherwise.
        If bEvitarReseleccionarActivo = True And strActivoItem.Length = 0 Then
            If bEsConceptoLibreTexto Then
                strActivoTexto = Me.cbeConcepto.Text
            Else
                If Not (Me.cboConcepto.SelectedItem Is Nothing) Then
                    strActivoTexto = Me.cboConcepto.SelectedItem.NombreItem
                End If
            End If
        End If

        Call Me.cbeConcepto.BeginUpdate()
        Call Me.cbeConcepto.Clear()
        Call Me.cboConcepto.BeginUpdate()
        Call Me.cboConcepto.Clear()
        ' ObtenerViewConceptos is filtered by company and selected type, so a type change offers a
        ' different concept list.
        Vista = SoporteConceptos.ObtenerViewConceptos(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, CType(Me.cboApunteTipo.SelectedItem.ItemID, enDBApunteTipo), False)
        For Each Fila In Vista
            ' Matching ignores case, and strActivoItem is checked before the remembered text. If
            ' several rows match, the index of the last one is selected.
            If strActivoItem.ToUpper = Fila.ConceptoGrupoYnombre.ToUpper Then
                iActivoIndex = Me.cboConcepto.AgregarItem(New SimpleItem(-1, Fila.ConceptoGrupoYnombre, Fila.Idconcepto, Fila.EsActivoConcepto))
            ElseIf strActivoTexto.ToUpper = Fila.ConceptoGrupoYnombre.ToUpper Then
                iActivoIndex = Me.cboConcepto.AgregarItem(New SimpleItem(-1, Fila.ConceptoGrupoYnombre, Fila.Idconcepto, Fila.EsActivoConcepto))
            Else
                Me.cboConcepto.AgregarItem(New SimpleItem(-1, Fila.ConceptoGrupoYnombre, Fila.Idconcepto, Fila.EsActivoConcepto))
            End If
            ' The editable control gets every row as a suggestion; its selection is driven by its
            ' text, set below.
            Me.cbeConcepto.AgregarItem(New SimpleItem(-1, Fila.ConceptoGrupoYnombre, Fila.Idconcepto, Fila.EsActivoConcepto))
        Next
        Call Me.cbeConcepto.EndUpdate()
        Call Me.cboConcepto.EndUpdate()

        If strActivoItem.Length > 0 Then
            ' The requested text is written as given, even when no row matched it.
            Me.cbeConcepto.Text = strActivoItem
        ElseIf strActivoTexto.Length > 0 Then
            Me.cbeConcepto.Text = strActivoTexto
        Else
            Me.cbeConcepto.Text = String.Empty
        End If
        If iActivoIndex >= 0 Then
            Me.cboConcepto.SelectedIndex = iActivoIndex
        ElseIf strActivoItem.Length > 0 Then
            ' A requested concept that is not in the list, for example one no longer offered for
            ' this type, is inserted at the top in brackets with ID -1 and selected so the stored
            ' text still shows.
            iActivoIndex = Me.cboConcepto.InsertarItem(0, New SimpleItem(-1, "[" & strActivoItem & "]", -1))
            Me.cboConcepto.SelectedIndex = iActivoIndex
        Else
            ' With nothing to select, the drop-down shows a placeholder in parentheses instead of
            ' an item.
            Me.cboConcepto.Text = "(" & SoporteDeIdiomas.TomarTexto(17001) & ")"
        End If

        ' Manejar permisos.
        Me.cbeConcepto.Enabled = ModoPantalla = IBackgroundSkinBase.enModoPantalla.Agregar Or _
            Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Editar
        Me.cboConcepto.Enabled = ModoPantalla = IBackgroundSkinBase.enModoPantalla.Agregar Or _
            Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Editar
        Me.btnAgregarConcepto.Enabled = bTienePermisoEditarConceptos And _
                Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Agregar Or _
                Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Editar

        ' After initialization, the required flag and title mark move to whichever concept control
        ' is in use, and old errors on both controls are cleared.
        If Me.EsInitializado Then
            ' Manejar Es sub lo que esta el control que contiene el nombre del la leyenda
            Me.CampoValidacionEsRequeridoLlevar(Me.cbeConcepto, bEsConceptoLibreTexto)
            Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cbeConcepto, bEsConceptoLibreTexto)
            Me.CampoValidacionEsRequeridoLlevar(Me.cboConcepto, Not bEsConceptoLibreTexto)
            Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboConcepto, Not bEsConceptoLibreTexto)
            ' Limpiar los ErrorProvider
            Me.CampoValidacionSetError(Me.cbeConcepto, String.Empty)
            Me.CampoValidacionSetError(Me.cboConcepto, String.Empty)
            Me.Invalidate()
        End If

    End Sub
    ''' <summary>
    ''' With no selected type there is no concept list. Both controls are emptied, show a bracketed
    ''' placeholder and are disabled, and after initialization neither control is required.
    ''' </summary>
    Private Sub LlevarConceptoPorNingunApunteTipo()

        Call Me.cbeConcepto.BeginUpdate()
        Call Me.cbeConcepto.Clear()
        Call Me.cbeConcepto.EndUpdate()
        Me.cbeConcepto.Text = "[" + SoporteDeIdiomas.TomarTexto(10025) + "]"
        Me.cbeConcepto.Enabled = False

        Call Me.cboConcepto.BeginUpdate()
        Call Me.cboConcepto.Clear()
        Call Me.cboConcepto.EndUpdate()
        Me.cboConcepto.Text = "[" + SoporteDeIdiomas.TomarTexto(10025) + "]"
        Me.cboConcepto.Enabled = False

        Me.btnAgregarConcepto.Enabled = False

        If Me.EsInitializado Then
            ' Llevar a Error algun ErrorProvider y ToolTip.
            Me.CampoValidacionEsRequeridoLlevar(Me.cbeConcepto, False)
            Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cbeConcepto, False)
            Me.CampoValidacionEsRequeridoLlevar(Me.cboConcepto, False)
            Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboConcepto, False)
            ' Limpiar los ErrorProvider
            Me.CampoValidacionSetError(Me.cbeConcepto, String.Empty)
            Me.CampoValidacionSetError(Me.cboConcepto, String.Empty)
            Me.Invalidate()
        End If

    End Sub
    ''' <summary>
    ''' Dispatches on the selected type: clients for Cobros, providers for Pagos, and an empty
    ''' disabled field for transfer and adjustment types or when no type is selected. The optional
    ''' ID preselects a party, and -1 selects none.
    ''' </summary>
    Private Sub LlevarClienteProveedor(Optional ByVal iIDSelecionada As Integer = -1)

        If (Not (Me.cboApunteTipo.SelectedItem Is Nothing)) Then
            Select Case cboApunteTipo.SelectedItem.ItemID
                Case enDBApunteTipo.Cobros
                    Call Me.LlevarClientesPorCobro(iIDSelecionada)
                Case enDBApunteTipo.Pagos
                    Call Me.LlevarProveedoresPorPago(iIDSelecionada)
                Case enDBApunteTipo.Transferencia, enDBApunteTipo.Ajuste, enDBApunteTipo.EntreMisCuentas
                    Call Me.LlevarClienteProveedorPorTransferenciaOAjuste()
            End Select
        Else
            Call Me.LlevarClienteProveedorPorTransferenciaOAjuste()
        End If

    End Sub
    ''' <summary>
    ''' Reloads the client combo for the company, selecting iIDClienteSelecionada when present. The
    ''' &gt;= 0 test keeps the default -1 from ever matching.
    ''' </summary>
    Private Sub LlevarClientesPorCobro(Optional ByVal iIDClienteSelecionada As Integer = -1)
        Dim oCliente As ClienteEntity = Nothing
        Dim oClientes As ClienteCollection = Nothing
        Dim iActivo As Integer = -1

        Call Me.cboClienteProveedor.BeginUpdate()
        Call Me.cboClienteProveedor.Clear()
        oClientes = SoporteClientes.ObtenerClientes(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, False)
        For Each oCliente In oClientes
            If iIDClienteSelecionada >= 0 And oCliente.Idcliente = iIDClienteSelecionada Then
                iActivo = Me.cboClienteProveedor.AgregarItem(New SimpleItem(-1, oCliente.NombreCliente, oCliente.Idcliente))
            Else
                Call Me.cboClienteProveedor.AgregarItem(New SimpleItem(-1, oCliente.NombreCliente, oCliente.Idcliente))
            End If
        Next
        Call Me.cboClienteProveedor.EndUpdate()

        ' With no match, a placeholder in parentheses is shown and SelectedIndex stays negative,
        ' which the save methods read as "no client".
        If iActivo >= 0 Then
            Me.cboClienteProveedor.SelectedIndex = iActivo
        Else
            Me.cboClienteProveedor.Text = "(" & SoporteDeIdiomas.TomarTexto(17001) & ")"
        End If
        ' Manejar permisos.
        Me.cboClienteProveedor.Enabled = ModoPantalla = IBackgroundSkinBase.enModoPantalla.Agregar Or _
            Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Editar
        Me.btnAgregarClienteOProveedor.Enabled = ModoPantalla = IBackgroundSkinBase.enModoPantalla.Agregar Or _
            Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Editar
        Me.ttBase.SetToolTip(Me.btnAgregarClienteOProveedor, SoporteDeIdiomas.TomarTexto(11000))

        ' After initialization, the validator name and title switch to text id 12019, the one used
        ' for Cobros, and the required mark follows the company's client-or-provider-mandatory
        ' parameter.
        If Me.EsInitializado Then
            ' Manejar Es sub lo que esta el control que contiene el nombre del la leyenda
            Me.CampoValidacionEsRequeridoLlevar(Me.cboClienteProveedor, SistemaPreferencias.EmpresaSeleccionada.ParametroClienteYProveedorObligatorioParaApuntes)
            Me.CampoValidacionNombreLlevar(Me.cboClienteProveedor, 12019, "")
            Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboClienteProveedor, SoporteDeIdiomas.TomarTexto(12019), SistemaPreferencias.EmpresaSeleccionada.ParametroClienteYProveedorObligatorioParaApuntes)
            ' Limpiar los ErrorProvider
            Me.CampoValidacionSetError(Me.cboClienteProveedor, String.Empty)
            Me.Invalidate()
        End If


    End Sub
    ''' <summary>
    ''' Provider counterpart of LlevarClientesPorCobro. It selects iIDProveedorSelecionada when
    ''' present and switches the validator name and title to text id 12020, the one used for Pagos.
    ''' </summary>
    Private Sub LlevarProveedoresPorPago(Optional ByVal iIDProveedorSelecionada As Integer = -1)
        Dim oProveedores As ProveedorCollection = Nothing
        Dim iActivo As Integer = -1
        Dim oProveedor As ProveedorEntity = Nothing

        iActivo = -1

        Call Me.cboClienteProveedor.BeginUpdate()
        Call Me.cboClienteProveedor.Clear()
        oProveedores = SoporteProveedores.ObtenerProveedores(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, False)
        For Each oProveedor In oProveedores
            If iIDProveedorSelecionada >= 0 And oProveedor.Idproveedor = iIDProveedorSelecionada Then
                iActivo = Me.cboClienteProveedor.AgregarItem(New SimpleItem(-1, oProveedor.NombreProveedor, oProveedor.Idproveedor))
            Else
                Call Me.cboClienteProveedor.AgregarItem(New SimpleItem(-1, oProveedor.NombreProveedor, oProveedor.Idproveedor))
            End If
        Next
        Call Me.cboClienteProveedor.EndUpdate()

        If iActivo >= 0 Then
            Me.cboClienteProveedor.SelectedIndex = iActivo
        Else
            Me.cboClienteProveedor.Text = "(" & SoporteDeIdiomas.TomarTexto(17001) & ")"
        End If
        ' Manejar permisos.
        Me.cboClienteProveedor.Enabled = ModoPantalla = IBackgroundSkinBase.enModoPantalla.Agregar Or _
            Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Editar
        Me.btnAgregarClienteOProveedor.Enabled = ModoPantalla = IBackgroundSkinBase.enModoPantalla.Agregar Or _
            Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Editar
        Me.ttBase.SetToolTip(Me.btnAgregarClienteOProveedor, SoporteDeIdiomas.TomarTexto(11001))

        If Me.EsInitializado Then
            ' Manejar Es sub lo que esta el control que contiene el nombre del la leyenda
            Me.CampoValidacionEsRequeridoLlevar(Me.cboClienteProveedor, SistemaPreferencias.EmpresaSeleccionada.ParametroClienteYProveedorObligatorioParaApuntes)
            Me.CampoValidacionNombreLlevar(Me.cboClienteProveedor, 12020, "")
            Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboClienteProveedor, SoporteDeIdiomas.TomarTexto(12020), SistemaPreferencias.EmpresaSeleccionada.ParametroClienteYProveedorObligatorioParaApuntes)
            ' Limpiar los ErrorProvider
            Me.CampoValidacionSetError(Me.cboClienteProveedor, String.Empty)
            Me.Invalidate()
        End If

    End Sub
    ''' <summary>
    ''' Transfer and adjustment types, and entries with no type, have no client or provider. The
    ''' field and its add button are emptied and disabled, and after initialization the field is no
    ''' longer required.
    ''' </summary>
    Private Sub LlevarClienteProveedorPorTransferenciaOAjuste()

        Call Me.cboClienteProveedor.BeginUpdate()
        Call Me.cboClienteProveedor.Clear()
        Call Me.cboClienteProveedor.EndUpdate()
        Me.cboClienteProveedor.Text = "(" & SoporteDeIdiomas.TomarTexto(17004) & ")"
        Me.cboClienteProveedor.Enabled = False

        Me.btnAgregarClienteOProveedor.Enabled = False
        ' Poner mensaje en ToolTip del boton Agregar Cliente o Proveedor.
        Call Me.ttBase.SetToolTip(Me.btnAgregarClienteOProveedor, String.Empty)

        If Me.EsInitializado Then
            ' Llevar a Error algun ErrorProvider y ToolTip.
            Me.CampoValidacionEsRequeridoLlevar(Me.cboClienteProveedor, False)
            Me.CampoValidacionNombreLlevar(Me.cboClienteProveedor, 12021, "")
            Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboClienteProveedor, SoporteDeIdiomas.TomarTexto(12021), False)
            ' Limpiar los ErrorProvider
            Me.CampoValidacionSetError(Me.cboClienteProveedor, String.Empty)
            Me.Invalidate()
        End If

    End Sub
    ''' <summary>
    ''' With bLlevarLists True the entity type, origin and destination lists are reloaded; with
    ''' False only the layout and required marks for the current type are reapplied.
    ''' </summary>
    Private Sub LlevarEntidadTipoYEntidad(Optional ByVal bLlevarLists As Boolean = False)

        If bLlevarLists Then
            ' The type list is loaded first because origin and destination read its selection, and
            ' origin comes before destination so the destination can step away from the origin's
            ' entity on transfers.
            Call Me.LlevarEntidadTipo()
            Call Me.LlevarEntidadOrigen()
            Call Me.LlevarEntidadDestino()
        End If

        If (Not (Me.cboApunteTipo.SelectedItem Is Nothing)) Then
            Select Case Me.cboApunteTipo.SelectedItem.ItemID
                Case enDBApunteTipo.Pagos, enDBApunteTipo.Cobros
                    Call Me.LlevarEntidadPorCobroYPago()
                Case enDBApunteTipo.Ajuste, enDBApunteTipo.EntreMisCuentas
                    Call Me.LlevarEntidadPorAdjuste()
                Case enDBApunteTipo.Transferencia
                    Call Me.LlevarEntidadPorTransferencia()
                ' An unknown type ID matches no layout case, so the entity row keeps its previous
                ' layout.
                Case Else
            End Select
        Else
            Call Me.LlevarEntidadPorNingunApunteTipo()
        End If

    End Sub
    ''' <summary>
    ''' Builds the entity type list. For transfers each item stands for an origin/destination pair,
    ''' and the entity lists read that pair from the item ID: Cliente → client to client, Intitucion
    ''' → client origin to institution destination, 3 → institution origin to client destination, 4
    ''' → institution to institution. Other types list plain entity types.
    ''' </summary>
    Private Sub LlevarEntidadTipo()
        Dim oItem As EntidadTipoEntity = Nothing
        Dim oEntidadesTipos As EntidadTipoCollection = Nothing
        Dim original As enDBEntidadTipo = enDBEntidadTipo.Ninguna
        Dim actual As enDBEntidadTipo = enDBEntidadTipo.Ninguna
        Dim bAgregar As Boolean = False
        Dim iIndx As Integer = -1
        Dim iNroEntidadesCliente As Integer = -1
        Dim iNroEntidadesProveedor As Integer = -1

        original = enDBEntidadTipo.Ninguna
        actual = enDBEntidadTipo.Ninguna
        iNroEntidadesCliente = -1
        iNroEntidadesProveedor = -1

        Call Me.cboEntidadTipo.BeginUpdate()
        Call Me.cboEntidadTipo.Clear()

        ' Contar las Entidades, para sabar si vamos a agrear o cuantas.
        iNroEntidadesCliente = SoporteEntidades.ObtenerEntidadContarParaEntidadTipo( _
                                SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, _
                                enDBEntidadTipo.Cliente, _
                                False)
        iNroEntidadesProveedor = SoporteEntidades.ObtenerEntidadContarParaEntidadTipo( _
                        SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, _
                        enDBEntidadTipo.Intitucion, _
                        False)
        ' An inactive origin or destination of the stored entry is added to its type's count, so
        ' that type is still offered even when the entity itself is inactive.
        If Not (Me._apunte Is Nothing) Then
            If Me._apunte.EntidadDestino.EsActivoEntidad = False Then
                ' Sacar los valores originales, debido a que la entidad esta InActivo.
                Select Case Me._apunte.EntidadDestino.IdentidadTipo
                    Case enDBEntidadTipo.Cliente
                        iNroEntidadesCliente = iNroEntidadesCliente + 1
                    Case enDBEntidadTipo.Intitucion
                        iNroEntidadesProveedor = iNroEntidadesProveedor + 1
                End Select
            End If
            If Me._apunte.EntidadOrigen.EsActivoEntidad = False Then
                ' Sacar los valores originales, debido a que la entidad esta InActivo.
                Select Case Me._apunte.EntidadOrigen.IdentidadTipo
                    Case enDBEntidadTipo.Cliente
                        iNroEntidadesCliente = iNroEntidadesCliente + 1
                    Case enDBEntidadTipo.Intitucion
                        iNroEntidadesProveedor = iNroEntidadesProveedor + 1
                End Select
            End If
        End If
        ' With no type applied (_actualTipo is 0), the list stays empty and shows a bracketed
        ' placeholder.
        If Me._actualTipo = 0 Then
            ' Si es 0, quiere decir que el ApunteTipo es None.
            Call Me.cboEntidadTipo.EndUpdate()
            Me.cboEntidadTipo.Text = "[" + SoporteDeIdiomas.TomarTexto(10025) + "]"
        ElseIf Me._actualTipo = enDBApunteTipo.Transferencia Then
            ' Sacar los numeros actuales, para saber si seran agragos o no.
            iNroEntidadesCliente = SoporteEntidades.ObtenerEntidadContarParaEntidadTipo( _
                                                SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, _
                                                enDBEntidadTipo.Cliente, _
                                                False)
            ' The counts are fetched again here, so the inactive-entity additions above apply only
            ' to non-transfer types.
            iNroEntidadesProveedor = SoporteEntidades.ObtenerEntidadContarParaEntidadTipo( _
                                                SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, _
                                                enDBEntidadTipo.Intitucion, _
                                                False)
            ' For a stored transfer, original holds the destination type and actual holds the
            ' origin type; together they pick which pair item is preselected.
            If Not (Me._apunte Is Nothing) Then
                ' Llevar los valores originales, debido a que el ApunteTipo = Transferencia.
                original = CType(Me._apunte.EntidadDestino.IdentidadTipo, enDBEntidadTipo)
                actual = CType(Me._apunte.EntidadOrigen.IdentidadTipo, enDBEntidadTipo)
            End If

            ' Si hay 2 o más Entidad de Cliente, agregar un EntidadTipo
            If iNroEntidadesCliente >= 2 Then
                ' A same-type pair needs two entities of that type, and a mixed pair needs one of
                ' each. For example, 2 clients and 1 institution offer client→client and both
                ' mixed pairs, but no institution pair.
                If original = enDBEntidadTipo.Cliente And actual = enDBEntidadTipo.Cliente Then
                    iIndx = Me.cboEntidadTipo.AgregarItem(New SimpleItem(10026, SoporteDeIdiomas.TomarTexto(10026), enDBEntidadTipo.Cliente))
                Else
                    Call Me.cboEntidadTipo.AgregarItem(New SimpleItem(10026, SoporteDeIdiomas.TomarTexto(10026), enDBEntidadTipo.Cliente))
                End If
            End If

            ' Si hay 1 y 1 para sacar 2 Entidades Tipos.
            If iNroEntidadesCliente >= 1 And iNroEntidadesProveedor >= 1 Then
                ' Agragar un EntidadTipo
                If original = enDBEntidadTipo.Intitucion And actual = enDBEntidadTipo.Cliente Then
                    iIndx = Me.cboEntidadTipo.AgregarItem(New SimpleItem(1021, SoporteDeIdiomas.TomarTexto(1021), enDBEntidadTipo.Intitucion))
                Else
                    Call Me.cboEntidadTipo.AgregarItem(New SimpleItem(1021, SoporteDeIdiomas.TomarTexto(1021), enDBEntidadTipo.Intitucion))
                End If
                ' Agragar un EntidadTipo
                If original = enDBEntidadTipo.Cliente And actual = enDBEntidadTipo.Intitucion Then
                    iIndx = Me.cboEntidadTipo.AgregarItem(New SimpleItem(1023, SoporteDeIdiomas.TomarTexto(1023), 3))
                Else
                    Call Me.cboEntidadTipo.AgregarItem(New SimpleItem(1023, SoporteDeIdiomas.TomarTexto(1023), 3))
                End If

            End If

            ' Agragar un EntidadTipo
            If iNroEntidadesProveedor >= 2 Then
                If original = enDBEntidadTipo.Intitucion And actual = enDBEntidadTipo.Intitucion Then
                    iIndx = Me.cboEntidadTipo.AgregarItem(New SimpleItem(10027, SoporteDeIdiomas.TomarTexto(10027), 4))
                Else
                    Call Me.cboEntidadTipo.AgregarItem(New SimpleItem(10027, SoporteDeIdiomas.TomarTexto(10027), 4))
                End If
            End If
            Call Me.cboEntidadTipo.EndUpdate()

            ' When no pair matched the stored entry, or the entry is new, nothing is selected and
            ' a placeholder in parentheses is shown.
            If iIndx >= 0 Then
                Me.cboEntidadTipo.SelectedIndex = iIndx
            Else
                Me.cboEntidadTipo.Text = "(" & SoporteDeIdiomas.TomarTexto(17001) & ")"
            End If
        Else
            ' For other types, one item is added for each entity type that has at least one
            ' entity, and the stored destination type is preselected.
            oEntidadesTipos = SoporteEntidadTipo.ObtenerEntidadTipo()

            bAgregar = False
            If Not (Me._apunte Is Nothing) Then
                ' Llevar los valores originales, debido a que el ApunteTipo <> None.
                original = CType(Me._apunte.EntidadDestino.IdentidadTipo, enDBEntidadTipo)
            End If

            For Each oItem In oEntidadesTipos
                Select Case oItem.IdentidadTipo
                    Case enDBEntidadTipo.Cliente
                        bAgregar = (iNroEntidadesCliente >= 1)
                    Case enDBEntidadTipo.Intitucion
                        bAgregar = (iNroEntidadesProveedor >= 1)
                End Select
                If bAgregar Then
                    If oItem.IdentidadTipo = original Then
                        iIndx = Me.cboEntidadTipo.AgregarItem(New SimpleItem(oItem.IdidiomaEntidadTipo, SoporteDeIdiomas.TomarTexto(oItem.IdidiomaEntidadTipo), oItem.IdentidadTipo, oItem))
                    Else
                        Call Me.cboEntidadTipo.AgregarItem(New SimpleItem(oItem.IdidiomaEntidadTipo, SoporteDeIdiomas.TomarTexto(oItem.IdidiomaEntidadTipo), oItem.IdentidadTipo, oItem))
                    End If
                End If
            Next
            Call Me.cboEntidadTipo.EndUpdate()

            If iIndx >= 0 Then
                Me.cboEntidadTipo.SelectedIndex = iIndx
            ElseIf Me.cboEntidadTipo.ListItems.Count = 1 Then
                ' When only one entity type is available it is selected automatically, which is
                ' what enables the destination combo later.
                Me.cboEntidadTipo.SelectedIndex = 0
            Else
                Me.cboEntidadTipo.Text = "(" & SoporteDeIdiomas.TomarTexto(17001) & ")"
            End If

        End If

    End Sub
    ''' <summary>
    ''' Reloads the destination combo for the selected entity type. It preselects the stored
    ''' destination when its type matches, otherwise the primary entity, and shows bracketed
    ''' placeholders when there is no type or no entity type.
    ''' </summary>
    Private Sub LlevarEntidadDestino()
        Dim oEntidad As EntidadEntity = Nothing
        Dim oEntidades As EntidadCollection = Nothing
        Dim iActivo As Integer = -1
        Dim iIDActual As Integer = -1
        Dim enEntidadTipo As enDBEntidadTipo = enDBEntidadTipo.Cliente

        iIDActual = -1
        enEntidadTipo = enDBEntidadTipo.Cliente

        Call Me.cboEntidadDestino.BeginUpdate()
        Call Me.cboEntidadDestino.Clear()
        If Me._actualTipo = 0 Then
            ' Si es 0, quiere decir que el ApunteTipo es None.
            Call Me.cboEntidadDestino.EndUpdate()
            Me.cboEntidadDestino.Text = "[" + SoporteDeIdiomas.TomarTexto(10025) + "]"
        ElseIf (Me.cboEntidadTipo.SelectedItem Is Nothing) Then
            Call Me.cboEntidadDestino.EndUpdate()
            Me.cboEntidadDestino.Text = "[" + SoporteDeIdiomas.TomarTexto(10028) + "]"
        Else
            ' For transfers the item ID encodes the pair: Cliente and 3 give a client destination,
            ' Intitucion and 4 give an institution destination, and any other ID leaves the
            ' default Cliente.
            If Me.cboApunteTipo.SelectedItem.ItemID = enDBApunteTipo.Transferencia Then
                ' Transferencia
                Select Case Me.cboEntidadTipo.SelectedItem.ItemID
                    Case enDBEntidadTipo.Cliente, 3
                        ' Destino.
                        enEntidadTipo = enDBEntidadTipo.Cliente
                    Case enDBEntidadTipo.Intitucion, 4
                        ' Destino.
                        enEntidadTipo = enDBEntidadTipo.Intitucion
                    Case Else
                End Select
            Else
                ' For other types the selected item ID is the entity type itself.
                enEntidadTipo = CType(Me.cboEntidadTipo.SelectedItem.ItemID, enDBEntidadTipo)
            End If

            oEntidades = SoporteEntidades.ObtenerEntidades( _
                            SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, _
                            enEntidadTipo, _
                            False, False)
            ' The stored destination is targeted only when its type equals the type being listed;
            ' otherwise iIDActual stays -1 and the primary entity is chosen.
            If Not (Me._apunte Is Nothing) Then
                ' Traer la entidad original, ya que el entidadOrigen = EntidadTipo
                If enEntidadTipo = CType(Me._apunte.EntidadDestino.IdentidadTipo, enDBEntidadTipo) Then
                    iIDActual = Me._apunte.IdentidadDestino
                End If
            End If

            For Each oEntidad In oEntidades
                ' Agregar dentro del cboCliente, la entidad yasea primaria o ya sea la Entidad colocada originalmente.
                If iIDActual = -1 And oEntidad.EsPrimariaEntidad Or oEntidad.Identidad = iIDActual Then
                    iActivo = Me.cboEntidadDestino.AgregarItem(New SimpleItem(-1, oEntidad.NombreEntidad, oEntidad.Identidad, IconoParaComboBox.ObtenerIconoParaEntidad(oEntidad, 2), oEntidad))
                Else
                    Call Me.cboEntidadDestino.AgregarItem(New SimpleItem(-1, oEntidad.NombreEntidad, oEntidad.Identidad, IconoParaComboBox.ObtenerIconoParaEntidad(oEntidad, 2), oEntidad))
                End If
            Next
            Call Me.cboEntidadDestino.EndUpdate()

            If iActivo >= 0 Then
                Me.cboEntidadDestino.SelectedIndex = iActivo
                ' On transfers, when the origin already holds the same entity, the destination
                ' moves to the first other entity in the list, so the preselected pair starts with
                ' two different ends; Validar still rejects equal pairs.
                If Me._actualTipo = enDBApunteTipo.Transferencia And Not (Me.cboEntidadOrigen.SelectedItem Is Nothing) And Not (Me.cboEntidadDestino.SelectedItem Is Nothing) Then
                    If Me.cboEntidadOrigen.SelectedItem.ItemID = Me.cboEntidadDestino.SelectedItem.ItemID Then
                        For Each VARIABLE As SimpleItem In Me.cboEntidadDestino.ListItems
                            If Not VARIABLE.ItemID = Me.cboEntidadOrigen.SelectedItem.ItemID Then
                                Me.cboEntidadDestino.SelectedItem = VARIABLE
                                Exit For
                            End If
                        Next
                    End If
                End If
            ElseIf Not (Me._apunte Is Nothing) Then
                ' Ésta es la entidad original.
                iActivo = Me.cboEntidadDestino.InsertarItem(0, New SimpleItem(-1, "[" & Me._apunte.EntidadDestino.NombreEntidad & "]", Me._apunte.EntidadDestino.Identidad, IconoParaComboBox.ObtenerIconoParaEntidad(Me._apunte.EntidadDestino, 2), Me._apunte.EntidadDestino))
                ' The insert just above puts the stored destination, absent from the loaded list,
                ' at the top in brackets; selecting it keeps the stored value on screen.
                Me.cboEntidadDestino.SelectedIndex = iActivo
            End If

        End If

    End Sub
    ''' <summary>
    ''' Fills the origin combo only for transfers; other types get an empty list. The origin type
    ''' comes from the pair item, and the stored origin is preselected when its type matches,
    ''' otherwise the primary entity.
    ''' </summary>
    Private Sub LlevarEntidadOrigen()
        Dim oEntidad As EntidadEntity = Nothing
        Dim oEntidades As EntidadCollection = Nothing
        Dim iActivo As Integer = -1
        Dim iIDActual As Integer = -1
        Dim enEntidadTipo As enDBEntidadTipo = enDBEntidadTipo.Cliente

        iIDActual = -1
        enEntidadTipo = enDBEntidadTipo.Cliente

        Call Me.cboEntidadOrigen.BeginUpdate()
        Call Me.cboEntidadOrigen.Clear()
        If Me._actualTipo <> enDBApunteTipo.Transferencia Then
            Call Me.cboEntidadOrigen.EndUpdate()
        Else
            If (Me.cboEntidadTipo.SelectedItem Is Nothing) Then
                Call Me.cboEntidadOrigen.EndUpdate()
                Me.cboEntidadOrigen.Text = "[" + SoporteDeIdiomas.TomarTexto(10028) + "]"
            Else
                ' Transferencia
                Select Case Me.cboEntidadTipo.SelectedItem.ItemID
                    ' Pair items Cliente and Intitucion both start from a client, and pair items 3
                    ' and 4 both start from an institution.
                    Case enDBEntidadTipo.Cliente, enDBEntidadTipo.Intitucion
                        ' Origen.
                        enEntidadTipo = enDBEntidadTipo.Cliente
                    Case 3, 4
                        ' Origen.
                        enEntidadTipo = enDBEntidadTipo.Intitucion
                End Select

                oEntidades = SoporteEntidades.ObtenerEntidades( _
                                SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, _
                                enEntidadTipo, _
                                False, False)
                If Not (Me._apunte Is Nothing) Then
                    ' Traer la entidad original, ya que el entidadOrigen = EntidadTipo
                    If enEntidadTipo = CType(Me._apunte.EntidadOrigen.IdentidadTipo, enDBEntidadTipo) Then
                        ' IdentidadOrigen is nullable and is read only after the stored origin's
                        ' type matched the listed type.
                        iIDActual = Me._apunte.IdentidadOrigen.Value
                    End If
                End If

                For Each oEntidad In oEntidades
                    ' Agregar dentro del cboCliente, la entidad yasea primaria o ya sea la Entidad colocada originalmente.
                    If iIDActual = -1 And oEntidad.EsPrimariaEntidad Or oEntidad.Identidad = iIDActual Then
                        iActivo = Me.cboEntidadOrigen.AgregarItem(New SimpleItem(-1, oEntidad.NombreEntidad, oEntidad.Identidad, IconoParaComboBox.ObtenerIconoParaEntidad(oEntidad, 2), oEntidad))
                    Else
                        Call Me.cboEntidadOrigen.AgregarItem(New SimpleItem(-1, oEntidad.NombreEntidad, oEntidad.Identidad, IconoParaComboBox.ObtenerIconoParaEntidad(oEntidad, 2), oEntidad))
                    End If
                Next
                Call Me.cboEntidadOrigen.EndUpdate()

                ' With no match, a stored origin absent from the list is inserted at the top in
                ' brackets and selected, the same way as for the destination.
                If iActivo >= 0 Then
                    Me.cboEntidadOrigen.SelectedIndex = iActivo
                ElseIf Not (Me._apunte Is Nothing) Then
                    ' Ésta es la entidad original.
                    iActivo = Me.cboEntidadOrigen.InsertarItem(0, New SimpleItem(-1, "[" & Me._apunte.EntidadOrigen.NombreEntidad & "]", Me._apunte.EntidadOrigen.Identidad, IconoParaComboBox.ObtenerIconoParaEntidad(Me._apunte.EntidadOrigen, 2), Me._apunte.EntidadOrigen))
                    Me.cboEntidadOrigen.SelectedIndex = iActivo
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Layout for Cobros and Pagos: entity type, destination and amount in the third row, with the
    ''' invoice shown and the origin hidden. Plan-linked entries use narrower columns to leave room
    ''' for the plan-number box.
    ''' </summary>
    Private Sub LlevarEntidadPorCobroYPago()
        Dim iIncremetHorz As Integer = -1
        Dim AnchoGlobal As Integer = -1
        Dim bEsControlUnoHabilitado As Boolean
        Dim bEsFacturaPult As Boolean
        Dim iAnchoNuevo As Integer = -1

        AnchoGlobal = 215
        bEsControlUnoHabilitado = False
        bEsFacturaPult = False

        iIncremetHorz = DorraVik.SchemaFuente.PantallaControlesIncrHorz
        bEsControlUnoHabilitado = Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Agregar Or _
            Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Editar
        If Not (Me._apunte Is Nothing) Then
            bEsFacturaPult = Me._apunte.TestCurrentFieldValueForNull(ApunteFieldIndex.Idplan) = False
        Else
            bEsFacturaPult = False
        End If

        Me.cboEntidadOrigen.Visible = False
        Me.txtFactura.Visible = True
        Me.cboEntidadTipo.Enabled = bEsControlUnoHabilitado
        ' The destination is only usable once an entity type is chosen; the entity-type handler
        ' repeats this rule on every change.
        Me.cboEntidadDestino.Enabled = bEsControlUnoHabilitado And Not (Me.cboEntidadTipo.SelectedItem Is Nothing)
        Me.cboEntidadOrigen.Enabled = False
        If bEsFacturaPult Then
            ' Same arithmetic as the initial layout: 161.25 − 2.5 − 17.5 = 141 per column with a
            ' 60-wide plan box and a gap of 10, against 159 without a plan.
            iAnchoNuevo = CInt(((AnchoGlobal * 3) / 4) - ((iIncremetHorz) / 4) - ((Me.txtNroPlan.Width() + iIncremetHorz) / 4))
            Me.cboEntidadTipo.Width = iAnchoNuevo
            Me.cboEntidadDestino.Left = Me.cboEntidadTipo.Left + iAnchoNuevo + iIncremetHorz
            Me.cboEntidadDestino.Width = iAnchoNuevo
            Me.txtSaldo.Left = Me.cboEntidadTipo.Left + (iAnchoNuevo * 2) + (iIncremetHorz * 2)
            Me.txtSaldo.Width = iAnchoNuevo
        Else
            iAnchoNuevo = CInt(((AnchoGlobal * 3) / 4) - ((iIncremetHorz) / 4))
            Me.cboEntidadTipo.Width = iAnchoNuevo
            Me.cboEntidadDestino.Left = Me.cboEntidadTipo.Left + iAnchoNuevo + iIncremetHorz
            Me.cboEntidadDestino.Width = iAnchoNuevo
            Me.txtSaldo.Left = Me.cboEntidadTipo.Left + (iAnchoNuevo * 2) + (iIncremetHorz * 2)
            Me.txtSaldo.Width = iAnchoNuevo
        End If

        ' After initialization, the entity type becomes required, the destination is required only
        ' once a type is chosen, and the origin is neither required nor tracked by the change log.
        ' The invoice title is reset without a required mark.
        If Me.EsInitializado Then
            ' Manejar Es sub lo que esta el control que contiene el nombre del la leyenda
            Me.CampoValidacionEsRequeridoLlevar(Me.cboEntidadTipo, True)
            Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboEntidadTipo, SoporteDeIdiomas.TomarTexto(12049), True)
            Me.CampoValidacionEsRequeridoLlevar(Me.cboEntidadDestino, Not (Me.cboEntidadTipo.SelectedItem Is Nothing))
            Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboEntidadDestino, SoporteDeIdiomas.TomarTexto(12018), Not (Me.cboEntidadTipo.SelectedItem Is Nothing))
            Me.CampoValidacionEsRequeridoLlevar(Me.cboEntidadOrigen, False)
            Me.CampoValidacionManejarChangeLogLlevar(Me.cboEntidadOrigen, False)
            Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboEntidadOrigen, String.Empty, False)
            Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtFactura, SoporteDeIdiomas.TomarTexto(12027), False)
            ' Limpiar los ErrorProvider
            Me.CampoValidacionSetError(Me.cboEntidadTipo, String.Empty)
            Me.CampoValidacionSetError(Me.cboEntidadDestino, String.Empty)
            Me.CampoValidacionSetError(Me.cboEntidadOrigen, String.Empty)
            Me.CampoValidacionSetError(Me.txtSaldo, String.Empty)
            Me.CampoValidacionSetError(Me.txtFactura, String.Empty)
            Me.Invalidate()
        End If

    End Sub
    ''' <summary>
    ''' Layout for Ajuste and EntreMisCuentas: entity type, destination and amount each take a full
    ''' 215-wide column, and both the invoice and the origin are hidden.
    ''' </summary>
    Private Sub LlevarEntidadPorAdjuste()
        Dim iIncremetHorz As Integer = -1
        Dim AnchoGlobal As Integer = -1
        Dim bEsControlUnoHabilitado As Boolean
        Dim iAnchoNuevo As Integer = -1

        AnchoGlobal = 215
        bEsControlUnoHabilitado = False

        iIncremetHorz = DorraVik.SchemaFuente.PantallaControlesIncrHorz
        bEsControlUnoHabilitado = Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Agregar Or _
            Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Editar

        ' The invoice is hidden here; ManejarTipoTransferenciaOAjuste has already disabled and
        ' emptied it for these types.
        Me.cboEntidadOrigen.Visible = False
        Me.txtFactura.Visible = False
        Me.cboEntidadTipo.Enabled = bEsControlUnoHabilitado
        Me.cboEntidadDestino.Enabled = bEsControlUnoHabilitado And Not (Me.cboEntidadTipo.SelectedItem Is Nothing)
        Me.cboEntidadOrigen.Enabled = False
        iAnchoNuevo = CInt(((AnchoGlobal * 3) / 4) - ((iIncremetHorz) / 4))
        Me.cboEntidadTipo.Width = AnchoGlobal
        Me.cboEntidadDestino.Left = Me.cboEntidadTipo.Left + Me.cboEntidadTipo.Width + iIncremetHorz
        Me.cboEntidadDestino.Width = AnchoGlobal
        Me.txtSaldo.Left = Me.cboEntidadDestino.Left + Me.cboEntidadDestino.Width + iIncremetHorz
        Me.txtSaldo.Width = AnchoGlobal

        ' After initialization, the required marks and change-log tracking follow the same rules
        ' as for Cobros and Pagos, but the invoice title is left empty.
        If Me.EsInitializado Then
            ' Manejar Es sub lo que esta el control que contiene el nombre del la leyenda
            Me.CampoValidacionEsRequeridoLlevar(Me.cboEntidadTipo, True)
            Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboEntidadTipo, SoporteDeIdiomas.TomarTexto(12049), True)
            Me.CampoValidacionEsRequeridoLlevar(Me.cboEntidadDestino, Not (Me.cboEntidadTipo.SelectedItem Is Nothing))
            Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboEntidadDestino, SoporteDeIdiomas.TomarTexto(12018), Not (Me.cboEntidadTipo.SelectedItem Is Nothing))
            Me.CampoValidacionEsRequeridoLlevar(Me.cboEntidadOrigen, False)
            Me.CampoValidacionManejarChangeLogLlevar(Me.cboEntidadOrigen, False)
            Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboEntidadOrigen, String.Empty, False)
            Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtFactura, String.Empty, False)
            ' Limpiar los ErrorProvider
            Me.CampoValidacionSetError(Me.cboEntidadTipo, String.Empty)
            Me.CampoValidacionSetError(Me.cboEntidadDestino, String.Empty)
            Me.CampoValidacionSetError(Me.cboEntidadOrigen, String.Empty)
            Me.CampoValidacionSetError(Me.txtSaldo, String.Empty)
            Me.CampoValidacionSetError(Me.txtFactura, String.Empty)
            Me.Invalidate()
        End If

    End Sub
    ''' <summary>
    ''' Layout for transfers: type, origin, destination and amount share the row at three quarters
    ''' of a column each, which is 159 with a gap of 10. The invoice is hidden, and origin and
    ''' destination are enabled once an entity type is chosen.
    ''' </summary>
    Private Sub LlevarEntidadPorTransferencia()
        Dim iIncremetHorz As Integer = -1
        Dim AnchoGlobal As Integer = -1
        Dim bEsControlUnoHabilitado As Boolean
        Dim iAnchoNuevo As Integer = -1

        AnchoGlobal = 215
        bEsControlUnoHabilitado = False

        iIncremetHorz = DorraVik.SchemaFuente.PantallaControlesIncrHorz
        bEsControlUnoHabilitado = Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Agregar Or _
            Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Editar

        Me.cboEntidadOrigen.Visible = True
        Me.txtFactura.Visible = False
        Me.cboEntidadTipo.Enabled = bEsControlUnoHabilitado
        Me.cboEntidadDestino.Enabled = bEsControlUnoHabilitado And Not (Me.cboEntidadTipo.SelectedItem Is Nothing)
        Me.cboEntidadOrigen.Enabled = bEsControlUnoHabilitado And Not (Me.cboEntidadTipo.SelectedItem Is Nothing)
        iAnchoNuevo = CInt(((AnchoGlobal * 3) / 4) - ((iIncremetHorz) / 4))
        Me.cboEntidadTipo.Width = iAnchoNuevo
        Me.cboEntidadOrigen.Left = Me.cboEntidadTipo.Left + Me.cboEntidadTipo.Width + iIncremetHorz
        Me.cboEntidadOrigen.Width = iAnchoNuevo
        Me.cboEntidadDestino.Left = Me.cboEntidadOrigen.Left + Me.cboEntidadOrigen.Width + iIncremetHorz
        Me.cboEntidadDestino.Width = iAnchoNuevo
        Me.txtSaldo.Left = Me.cboEntidadDestino.Left + Me.cboEntidadDestino.Width + iIncremetHorz
        Me.txtSaldo.Width = iAnchoNuevo

        ' After initialization, the type gets text id 12052, origin and destination become
        ' required once a type is chosen, and the origin is included in the change log, which the
        ' other layouts turn off.
        If Me.EsInitializado Then
            ' Manejar Es sub lo que esta el control que contiene el nombre del la leyenda
            Me.CampoValidacionEsRequeridoLlevar(Me.cboEntidadTipo, True)
            Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboEntidadTipo, SoporteDeIdiomas.TomarTexto(12052), True)
            Me.CampoValidacionEsRequeridoLlevar(Me.cboEntidadDestino, Not (Me.cboEntidadTipo.SelectedItem Is Nothing))
            Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboEntidadDestino, SoporteDeIdiomas.TomarTexto(12050), Not (Me.cboEntidadTipo.SelectedItem Is Nothing))
            Me.CampoValidacionEsRequeridoLlevar(Me.cboEntidadOrigen, Not (Me.cboEntidadTipo.SelectedItem Is Nothing))
            Me.CampoValidacionManejarChangeLogLlevar(Me.cboEntidadOrigen, True)
            Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboEntidadOrigen, SoporteDeIdiomas.TomarTexto(12051), Not (Me.cboEntidadTipo.SelectedItem Is Nothing))
            Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtFactura, String.Empty, False)
            ' Limpiar los ErrorProvider
            Me.CampoValidacionSetError(Me.cboEntidadTipo, String.Empty)
            Me.CampoValidacionSetError(Me.cboEntidadDestino, String.Empty)
            Me.CampoValidacionSetError(Me.cboEntidadOrigen, String.Empty)
            Me.CampoValidacionSetError(Me.txtSaldo, String.Empty)
            Me.CampoValidacionSetError(Me.txtFactura, String.Empty)
            Me.Invalidate()
        End If

    End Sub
    ''' <summary>
    ''' Layout when no type is selected: the entity controls are disabled and the invoice stays
    ''' visible, using the same column widths as the Cobros/Pagos layout. After initialization
    ''' nothing in the row is required.
    ''' </summary>
    Private Sub LlevarEntidadPorNingunApunteTipo()
        Dim iIncremetHorz As Integer = -1
        Dim AnchoGlobal As Integer = -1
        Dim bEsFacturaPult As Boolean
        Dim iAnchoNuevo As Integer = -1

        AnchoGlobal = 215
        bEsFacturaPult = False

        iIncremetHorz = DorraVik.SchemaFuente.PantallaControlesIncrHorz
        If Not (Me._apunte Is Nothing) Then
            bEsFacturaPult = Me._apunte.TestCurrentFieldValueForNull(ApunteFieldIndex.Idplan) = False
        Else
            bEsFacturaPult = False
        End If

        Me.cboEntidadOrigen.Visible = False
        Me.txtFactura.Visible = True
        Me.cboEntidadTipo.Enabled = False
        Me.cboEntidadDestino.Enabled = False
        Me.cboEntidadOrigen.Enabled = False
        If bEsFacturaPult Then
            iAnchoNuevo = CInt((AnchoGlobal * 3 / 4) - (iIncremetHorz / 4) - ((Me.txtNroPlan.Width() + iIncremetHorz) / 4))
            Me.cboEntidadTipo.Width = iAnchoNuevo
            Me.cboEntidadDestino.Left = Me.cboEntidadTipo.Left + Me.cboEntidadTipo.Width + iIncremetHorz
            Me.cboEntidadDestino.Width = iAnchoNuevo
            Me.txtSaldo.Left = Me.cboEntidadDestino.Left + Me.cboEntidadDestino.Width + iIncremetHorz
            Me.txtSaldo.Width = iAnchoNuevo
        Else
            iAnchoNuevo = CInt((AnchoGlobal * 3) / 4 - (iIncremetHorz / 4))
            Me.cboEntidadTipo.Width = iAnchoNuevo
            Me.cboEntidadDestino.Left = Me.cboEntidadTipo.Left + Me.cboEntidadTipo.Width + iIncremetHorz
            Me.cboEntidadDestino.Width = iAnchoNuevo
            Me.txtSaldo.Left = Me.cboEntidadDestino.Left + Me.cboEntidadDestino.Width + iIncremetHorz
            Me.txtSaldo.Width = iAnchoNuevo
        End If

        If Me.EsInitializado Then
            ' Manejar Es sub lo que esta el control que contiene el nombre del la leyenda
            Me.CampoValidacionEsRequeridoLlevar(Me.cboEntidadTipo, False)
            Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboEntidadTipo, SoporteDeIdiomas.TomarTexto(12049), False)
            Me.CampoValidacionEsRequeridoLlevar(Me.cboEntidadDestino, False)
            Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboEntidadDestino, SoporteDeIdiomas.TomarTexto(12018), False)
            Me.CampoValidacionEsRequeridoLlevar(Me.cboEntidadOrigen, False)
            Me.CampoValidacionManejarChangeLogLlevar(Me.cboEntidadOrigen, False)
            Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboEntidadOrigen, String.Empty, False)
            Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtFactura, SoporteDeIdiomas.TomarTexto(12027), False)
            ' Limpiar los ErrorProvider
            Me.CampoValidacionSetError(Me.cboEntidadTipo, String.Empty)
            Me.CampoValidacionSetError(Me.cboEntidadDestino, String.Empty)
            Me.CampoValidacionSetError(Me.cboEntidadOrigen, String.Empty)
            Me.CampoValidacionSetError(Me.txtSaldo, String.Empty)
            Me.CampoValidacionSetError(Me.txtFactura, String.Empty)
            Me.Invalidate()
        End If

    End Sub
    ''' <summary>
    ''' After a successful Agregar this returns the newly created entity; otherwise it returns the
    ''' entry passed in, or Nothing.
    ''' </summary>
    Public ReadOnly Property Apunte() As ApunteEntity
        Get
            Return Me._apunte
        End Get
    End Property
    ''' <summary>
    ''' True only after the plan actions saved pending edits or a plan dialog returned OK.
    ''' </summary>
    Public ReadOnly Property EsCambiadoApunte() As Boolean
        Get
            Return Me._bEsCambiadoApunte
        End Get
    End Property
    Public ReadOnly Property EsAgregadoConceptos() As Boolean
        Get
            Return Me._bEsAgregadoConceptos
        End Get
    End Property
    Public ReadOnly Property EsAgregadoClientes() As Boolean
        Get
            Return Me._bEsAgregadoClientes
        End Get
    End Property
    Public ReadOnly Property AgregadoClienteID() As Integer
        Get
            Return Me._iAgregadoClienteID
        End Get
    End Property
    Public ReadOnly Property EsAgregadoProveedores() As Boolean
        Get
            Return Me._bEsAgregadoProveedores
        End Get
    End Property
    Public ReadOnly Property AgregadoProveedorID() As Integer
        Get
            Return Me._iAgregadoProveedorID
        End Get
    End Property
    Public ReadOnly Property EsAgregadoPlanificacione() As Boolean
        Get
            Return Me._bEsAgregadoPlanificacione
        End Get
    End Property
    Public ReadOnly Property AgregadoPlanificacioneID() As Integer
        Get
            Return Me._iAgregadoPlanificacioneID
        End Get
    End Property
    ''' <summary>
    ''' Changes the shown date only; _dtOriginalFecha keeps the value captured at initialization, so
    ''' later comparisons still use the first date.
    ''' </summary>
    Public Sub LlevarApunteFecha(ByVal dtFecha As Date)
        Me.dtpFecha.DiaSelecionado = dtFecha
    End Sub
    ''' <summary>
    ''' Maps the header options set up in InicializarPantalla: 1 opens the logs (F7), 2 creates a
    ''' plan (F9), 3 opens the linked plan (F2).
    ''' </summary>
    Protected Overrides Sub OpcionSelected(ByVal iNroDeOpcion As Integer)
        Select Case iNroDeOpcion
            Case 1
                Call Me.ManejarVisualizarLogs()
            Case 2
                Call Me.ManejarApunteCrearPlan()
            Case 3
                Call Me.ManejarPlanEditarVisualizar()
        End Select
    End Sub
    ''' <summary>
    ''' Opens the log viewer for this entry's Idapunte, so it needs a stored entry; the option is
    ''' only offered in Editar and Visualizar.
    ''' </summary>
    Private Sub ManejarVisualizarLogs()
        Dim frmLogs As frmLogsVisualizar = Nothing

        frmLogs = New frmLogsVisualizar(enDBChangeLogArea.Apuntes, Me._apunte.Idapunte, True)
        frmLogs.ShowDialog(Me)
        frmLogs.Dispose()

    End Sub
    ''' <summary>
    ''' Runs only in Editar. Unsaved changes must pass Validar and Aceptar first, because the plan
    ''' dialog receives _apunte as it stands; answering No, or a failed validation or save, stops
    ''' before the dialog opens.
    ''' </summary>
    Private Sub ManejarApunteCrearPlan()
        Dim frmAgregarPlan As frmApunteCrearPlan = Nothing
        Dim resp As enResultadoDePantalla = enResultadoDePantalla.Nada

        frmAgregarPlan = Nothing
        If Not (Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Editar) Then
            Return
        End If

        If Me.EstaSucio Then
            resp = AyudaPantalla.MostrarMensajeModal(Me, Me.Header, SoporteDeIdiomas.TomarTexto(37606), frmMsgBox.enMsgBoxTipo.Pregunta, frmMsgBox.enMsgBoxBotones.SiNo, "", "", "")
            If resp = enResultadoDePantalla.Si Then
                If Not (Me.Validar()) Then
                    Exit Sub
                End If
                If Not (Me.Aceptar()) Then
                    Exit Sub
                End If
                ' Recorded as soon as the save succeeds, so the caller learns of the change even
                ' if the plan dialog is then cancelled.
                Me._bEsCambiadoApunte = True
            Else
                Exit Sub
            End If
        End If

        frmAgregarPlan = New frmApunteCrearPlan(Me._apunte)
        frmAgregarPlan.ShowDialog(Me)
        ' Mandar a cargar los valores nuevos hacia afuera.
        If frmAgregarPlan.ResultadoDePantalla = enResultadoDePantalla.OK Then
            Me._bEsCambiadoApunte = True
            Me._bEsAgregadoPlanificacione = True
            ' The plan ID and log state come from the dialog and are exposed to the caller through
            ' the properties below.
            Me._iAgregadoPlanificacioneID = frmAgregarPlan.Plan.Idplan
            Me.EstaActualizadoLog = frmAgregarPlan.EstaActualizadoLog
        End If
        frmAgregarPlan.Dispose()

        ' The form closes once the plan dialog is dismissed, whatever its result.
        Me.CerrarPantalla(True, False)

    End Sub
    ''' <summary>
    ''' Same save-first flow as ManejarApunteCrearPlan, then opens the linked plan in edit mode for
    ''' users who may add entries, or in view mode for those who may view plans or manage stages.
    ''' </summary>
    Private Sub ManejarPlanEditarVisualizar()
        Dim frmAgregarEditar As frmPlanificacionAgregarEditarVisualizar = Nothing
        Dim resp As enResultadoDePantalla = enResultadoDePantalla.Nada

        frmAgregarEditar = Nothing
        If Not (Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Editar) Then
            Return
        End If

        If Me.EstaSucio Then
            resp = AyudaPantalla.MostrarMensajeModal(Me, Me.Header, SoporteDeIdiomas.TomarTexto(37606), frmMsgBox.enMsgBoxTipo.Pregunta, frmMsgBox.enMsgBoxBotones.SiNo, "", "", "")
            If resp = enResultadoDePantalla.Si Then
                If Not (Me.Validar()) Then
                    Exit Sub
                End If
                If Not (Me.Aceptar()) Then
                    Exit Sub
                End If
                Me._bEsCambiadoApunte = True
            Else
                Exit Sub
            End If
        End If

        If SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.AgregarApuntes) Then
            frmAgregarEditar = New frmPlanificacionAgregarEditarVisualizar(IBackgroundSkinBase.enModoPantalla.Editar, Me._apunte.Plan)
        ElseIf SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.VisualizarPlanes) Or _
            SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.ManejarEtapas) Then
            frmAgregarEditar = New frmPlanificacionAgregarEditarVisualizar(IBackgroundSkinBase.enModoPantalla.Visualizar, Me._apunte.Plan)
        Else
            ' Without either permission no dialog opens, and the form stays open because
            ' CerrarPantalla is not reached.
            Exit Sub
        End If
        frmAgregarEditar.ShowDialog(Me)
        If frmAgregarEditar.ResultadoDePantalla = enResultadoDePantalla.OK Then
            Me._bEsCambiadoApunte = True
            Me._bEsAgregadoPlanificacione = True
            Me._iAgregadoPlanificacioneID = frmAgregarEditar.Plan.Idplan
            Me.EstaActualizadoLog = frmAgregarEditar.EstaActualizadoLog
        End If
        frmAgregarEditar.Dispose()

        Me.CerrarPantalla(True, False)

    End Sub
    ''' <summary>
    ''' Runs the registered validators, then the rules that span several fields. Each failed rule
    ''' sets an error on its control and clears esValido, but checking continues so every error
    ''' shows at once. Most rules run only when the controls they read passed the first level.
    ''' </summary>
    Protected Overrides Function Validar() As Boolean
        Dim esValido As Boolean = True
        Dim esNroYaExiste As Boolean = False
        Dim valorDouble As Double = -1.0
        Dim EmpresaPref As EmpresaSeleccionada = Nothing

        EmpresaPref = SistemaPreferencias.EmpresaSeleccionada
        If Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Visualizar Then
            Return True
        Else
            ' Validar de acuerdo a las validaciones.
            esValido = Me.CampoValidacionValidarPrimerNivel()

            ' Validación muy especial de la fechas.
            If Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Editar Then
                ' A change to Aplazado from another status needs a date strictly after the
                ' original one. For example, with the original on the 10th, choosing the 10th
                ' again fails and the 11th passes.
                If Me.cboEstatus.SelectedItem.ItemID = enDBApunteEstatus.Aplazado And _
                                Not Me._originalEstatus = enDBApunteEstatus.Aplazado And _
                                CalendarioInfo.ObtenerPrimerDelDia(Me.dtpFecha.DiaSelecionado) <= Me._dtOriginalFecha Then

                    Me.CampoValidacionSetError(Me.dtpFecha, SoporteDeIdiomas.TomarTexto(37603))
                    ' Focus moves to the date only when this is the first failure, so it never
                    ' takes focus away from an earlier invalid field.
                    If esValido Then
                        ' Cambiar activo al DateTimePicker de Fecha
                        Me.dtpFecha.Focus()
                    End If
                    esValido = False
                End If
            End If

            ' Validacion transferencia
            If Me.CampoValidacionPassedValidacion(Me.dtpFecha) And _
                Me.CampoValidacionPassedValidacion(Me.cboApunteTipo) And _
                Me.CampoValidacionPassedValidacion(Me.cboEntidadTipo) And _
                Me.CampoValidacionPassedValidacion(Me.cboEntidadOrigen) Then
                ' For transfers the date may not precede the origin entity's start date
                ' (FechaInicialEntidad, read from the item tag).
                If Me.cboApunteTipo.SelectedItem.ItemID = enDBApunteTipo.Transferencia Then
                    If Me.dtpFecha.DiaSelecionado < CType(Me.cboEntidadOrigen.SelectedItem.ItemTag, EntidadEntity).FechaInicialEntidad Then
                        Me.CampoValidacionSetError(Me.cboEntidadOrigen, SoporteDeIdiomas.TomarTexto(37624))
                        esValido = False
                    End If
                End If
            End If
            If Me.CampoValidacionPassedValidacion(Me.dtpFecha) And _
                Me.CampoValidacionPassedValidacion(Me.cboApunteTipo) And _
                Me.CampoValidacionPassedValidacion(Me.cboEntidadTipo) And _
                Me.CampoValidacionPassedValidacion(Me.cboEntidadDestino) Then
                ' The same start-date rule applies to the destination, for every type.
                If Me.dtpFecha.DiaSelecionado < CType(Me.cboEntidadDestino.SelectedItem.ItemTag, EntidadEntity).FechaInicialEntidad Then
                    Me.CampoValidacionSetError(Me.cboEntidadDestino, SoporteDeIdiomas.TomarTexto(37624))
                    esValido = False
                End If
            End If

            ' Validar Origen y Destino de Apuntes
            If Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Editar And _
                Not (SistemaPreferencias.EmpresaSeleccionada.ParametroEntidadesInactivasFuturo) Then
                ' In Editar, when the company does not allow inactive entities in the future, a
                ' date after today is rejected for an inactive origin or destination. The
                ' destination is checked only when the origin passed.
                If Me.CampoValidacionPassedValidacion(Me.dtpFecha) And _
                    Me.CampoValidacionPassedValidacion(Me.cboEntidadOrigen) And _
                    Me.CampoValidacionPassedValidacion(Me.cboEntidadDestino) Then
                    If Not (Me.cboEntidadOrigen.SelectedItem Is Nothing) AndAlso _
                            Not CType(Me.cboEntidadOrigen.SelectedItem.ItemTag, EntidadEntity).EsActivoEntidad AndAlso _
                            Me.dtpFecha.DiaSelecionado > CalendarioInfo.ObtenerPrimerDelDia(Date.Today) Then
                        ' Activar el Error del Origen.
                        Me.CampoValidacionSetError(Me.cboEntidadOrigen, SoporteDeIdiomas.TomarTexto(37626))
                        esValido = False
                    End If
                    If Me.CampoValidacionPassedValidacion(Me.cboEntidadOrigen) And _
                            Not (Me.cboEntidadDestino.SelectedItem Is Nothing) AndAlso _
                            Not CType(Me.cboEntidadDestino.SelectedItem.ItemTag, EntidadEntity).EsActivoEntidad AndAlso _
                            Me.dtpFecha.DiaSelecionado > CalendarioInfo.ObtenerPrimerDelDia(Date.Today) Then
                        ' Activar el Error del Destino.
                        Me.CampoValidacionSetError(Me.cboEntidadDestino, SoporteDeIdiomas.TomarTexto(37627))
                        esValido = False
                    End If
                End If
            End If

            ' Validar facturas.
            If Me.CampoValidacionPassedValidacion(Me.txtFactura) Then
                ' Uniqueness is checked only for receipts and payments (the only types that store
                ' an invoice), when the company requires unique invoices and either an invoice is
                ' mandatory for this VencidoNormal entry or one was typed. Inside the parentheses
                ' And binds tighter than Or.
                If EmpresaPref.ParametroFacturaUnicoParaApuntes AndAlso _
                    (Me.cboApunteTipo.SelectedItem.ItemID = enDBApunteTipo.Cobros Or Me.cboApunteTipo.SelectedItem.ItemID = enDBApunteTipo.Pagos) AndAlso _
                    (Me.cboEstatus.SelectedItem.ItemID = enDBApunteEstatus.VencidoNormal And _
                    EmpresaPref.ParametroFacturaObligatoriaParaApuntes Or _
                    Me.txtFactura.Text.Trim().Length > 0) Then
                    ' VerificaFacturaUnico gets -1, -1 for a new entry. When editing, it gets the
                    ' entry's own ID as the last argument, and also the plan ID when the entry
                    ' belongs to a plan.
                    If Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Agregar Then
                        esNroYaExiste = SoporteApunte.VerificaFacturaUnico(EmpresaPref.Empresa.Idempresa, _
                                    Me.txtFactura.Text.Trim(), _
                                    -1, -1)
                    End If
                    If Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Editar Then
                        If Me._apunte.TestCurrentFieldValueForNull(ApunteFieldIndex.Idplan) Then
                            esNroYaExiste = SoporteApunte.VerificaFacturaUnico(EmpresaPref.Empresa.Idempresa, _
                                        Me.txtFactura.Text.Trim(), _
                                        -1, Me._apunte.Idapunte)
                        Else
                            esNroYaExiste = SoporteApunte.VerificaFacturaUnico(EmpresaPref.Empresa.Idempresa, _
                                        Me.txtFactura.Text.Trim(), _
                                        Me._apunte.Idplan.Value, Me._apunte.Idapunte)
                        End If
                    End If
                    ' The error is raised when VerificaFacturaUnico returns False, and its message
                    ' includes the typed invoice number.
                    If esNroYaExiste = False Then
                        Me.CampoValidacionSetError(Me.txtFactura, SoporteDeIdiomas.TomarTextoConArgs(16011, Me.txtFactura.Text.Trim()))
                        esValido = False
                    End If
                End If
            End If

            ' Validar valor
            If Me.CampoValidacionPassedValidacion(Me.txtSaldo) Then
                ' Mientras más definido tengamos el computo del TotalSaldoOrigenHastaDestino, más definido deberá de estar la validación del zero.
                ' Mientras no este testeado el computo, no colocar la validación.
                Try
                    ' Text that cannot be parsed counts as 0 and so fails the non-zero rule; for
                    ' example "abc" and "0" both give the zero-amount error.
                    valorDouble = PresentacionNumeros.GetStringAsDouble(Me.txtSaldo.Text.Trim())
                Catch
                    valorDouble = 0
                End Try
                If valorDouble = 0 Then
                    Me.CampoValidacionSetError(Me.txtSaldo, SoporteDeIdiomas.TomarTexto(59610))
                    esValido = False
                End If
            End If
            ' A transfer may not have the same entity at both ends, even though
            ' LlevarEntidadDestino avoids that pair when it preselects.
            If Me._actualTipo = enDBApunteTipo.Transferencia And _
                        Me.CampoValidacionPassedValidacion(Me.cboEntidadTipo) And _
                        Me.CampoValidacionPassedValidacion(Me.cboEntidadOrigen) And _
                        Me.CampoValidacionPassedValidacion(Me.cboEntidadDestino) Then
                If Me.cboEntidadOrigen.SelectedItem.ItemID = Me.cboEntidadDestino.SelectedItem.ItemID Then
                    Me.CampoValidacionSetError(Me.cboEntidadDestino, SoporteDeIdiomas.TomarTexto(16032))
                    esValido = False
                End If
            End If
            Return esValido
        End If

    End Function
    ''' <summary>
    ''' Dispatches on the mode; Visualizar matches no case, so esAceptado stays True. On success the
    ''' change log is written with _apunte's IDs, which after Agregar belong to the newly created
    ''' entry, plus the reason text from Editar (empty for Agregar).
    ''' </summary>
    Protected Overrides Function Aceptar() As Boolean
        Dim esAceptado As Boolean = True
        Dim strLog As String = String.Empty

        Select Case Me.ModoPantalla
            Case IBackgroundSkinBase.enModoPantalla.Agregar
                esAceptado = Me.Agregar()
            Case IBackgroundSkinBase.enModoPantalla.Editar
                esAceptado = Me.Editar(strLog)
        End Select

        If esAceptado Then
            Me.CampoValidacionManejarChangeLog(Me._apunte.Idempresa, Me._apunte.Idapunte, enDBChangeLogArea.Apuntes, strLog)
        End If

        Return esAceptado

    End Function
    ''' <summary>
    ''' Asks for confirmation on a non-working day when the company wants that warning. It then
    ''' builds a new ApunteEntity from the controls, saves it, and updates the cached current
    ''' period. A save error is shown to the user and returns False.
    ''' </summary>
    Private Function Agregar() As Boolean
        Dim result As Boolean = False
        Dim bEsConceptoLibreTexto As Boolean = False
        Dim frmCerrarSiNo As enResultadoDePantalla = enResultadoDePantalla.Cancel
        Dim strMsg As String = String.Empty
        Dim EmpresaPref As EmpresaSeleccionada = Nothing

        EmpresaPref = Nothing
        bEsConceptoLibreTexto = False

        EmpresaPref = SistemaPreferencias.EmpresaSeleccionada
        bEsConceptoLibreTexto = EmpresaPref.ParametroConceptoPermiteLibreTexto
        result = True

        ' Mandar mensaje para recibir la dialoga.
        If EmpresaPref.ParametroRecibirMensajeEnDiasNoLaborables And _
                EmpresaPref.EsDiaNoLaborable(Me.dtpFecha.DiaSelecionado) Then
            frmCerrarSiNo = AyudaPantalla.MostrarMensajeModal(Me, Me.Header, SoporteDeIdiomas.TomarTexto(37604), frmMsgBox.enMsgBoxTipo.Advertencia, frmMsgBox.enMsgBoxBotones.SiNo, "", "", "")
            ' Any answer other than Yes stops the save and moves focus to the date so the user can
            ' pick another day.
            If frmCerrarSiNo <> enResultadoDePantalla.Si Then
                ' Cambiar activo al DateTimePicker de Fecha
                Me.dtpFecha.Focus()
                result = False
            End If
        End If

        If result Then
            ' Agregar el Apunte.
            Me._apunte = New ApunteEntity
            ' Each combo's item ID is the database key of the chosen type, status or entity.
            Me._apunte.IdapunteTipo = Me.cboApunteTipo.SelectedItem.ItemID
            Me._apunte.IdapunteEstatus = Me.cboEstatus.SelectedItem.ItemID
            Me._apunte.IdentidadDestino = Me.cboEntidadDestino.SelectedItem.ItemID
            If cboApunteTipo.SelectedItem.ItemID = enDBApunteTipo.Transferencia Then
                Me._apunte.IdentidadOrigen = Me.cboEntidadOrigen.SelectedItem.ItemID
            Else
                ' Only transfers have an origin; every other type writes NULL.
                Me._apunte.IdentidadOrigen = Nothing
            End If
            ' The client or provider is written only when something is selected. An item with a
            ' negative ID writes NULL, and the column that does not match the type is left unset.
            If Not Me.cboClienteProveedor.SelectedIndex < 0 Then
                If Me.cboApunteTipo.SelectedItem.ItemID = enDBApunteTipo.Pagos Then
                    If Me.cboClienteProveedor.SelectedItem.ItemID >= 0 Then
                        Me._apunte.Idproveedor = Me.cboClienteProveedor.SelectedItem.ItemID
                    Else
                        ' Gestion para mandar a NULL.
                        Me._apunte.Idproveedor = Nothing
                    End If
                ElseIf Me.cboApunteTipo.SelectedItem.ItemID = enDBApunteTipo.Cobros Then
                    If Me.cboClienteProveedor.SelectedItem.ItemID >= 0 Then
                        Me._apunte.Idcliente = Me.cboClienteProveedor.SelectedItem.ItemID
                    Else
                        ' Gestion para mandar a NULL.
                        Me._apunte.Idcliente = Nothing
                    End If
                End If
            End If
            ' The concept is the typed text in free-text mode, and otherwise the selected item's
            ' name.
            If bEsConceptoLibreTexto Then
                Me._apunte.ConceptoApunte = Me.cbeConcepto.Text.Trim()
            Else
                Me._apunte.ConceptoApunte = Me.cboConcepto.SelectedItem.NombreItem
            End If
            Me._apunte.SaldoApunte = PresentacionNumeros.GetStringAsDouble(Me.txtSaldo.Text.Trim())
            If Me.cboApunteTipo.SelectedItem.ItemID = enDBApunteTipo.Cobros Or _
                    Me.cboApunteTipo.SelectedItem.ItemID = enDBApunteTipo.Pagos Then
                Me._apunte.FacturaApunte = Me.txtFactura.Text.Trim()
            Else
                ' Only Cobros and Pagos carry an invoice; other types store an empty one.
                Me._apunte.FacturaApunte = String.Empty
            End If
            ' The date goes through CalendarioInfo.ObtenerPrimerDelDia, the same call Validar uses
            ' when comparing dates.
            Me._apunte.FechaApunte = CalendarioInfo.ObtenerPrimerDelDia(Me.dtpFecha.DiaSelecionado)
            Me._apunte.NotasApunte = Me.txtNotas.Text.Trim()

            ' Mandar a llevar a B.D.
            Try
                ' The database insert comes first. The current-period cache and the balances from
                ' the entry's date onwards are updated only when the insert succeeds.
                SoporteApunte.AgregarApunte(Me._apunte, EmpresaPref.Empresa.Idempresa, Nothing)
                SistemaPreferencias.ActualPeriodo.AgregarApunte(Me._apunte)

                ' Recuperar los montos y remanentes en la actualPeriodo.
                SistemaPreferencias.ActualPeriodo.LlevarEmpresaSaldoYRemanente(Me._apunte.FechaApunte)

                result = True
            Catch ex As Exception
                strMsg = Environment.NewLine + Environment.NewLine + TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)

                Call AyudaPantalla.MostrarMensajeModal(Me, Me.Header, SoporteDeIdiomas.TomarTextoConArgs(16006, strMsg), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, "", "", "")
                result = False

            End Try
        End If

        Return result

    End Function
    ''' <summary>
    ''' Runs a series of confirmations, any of which can cancel the save and focus the control to
    ''' change; only when all pass are the controls copied into _apunte and saved. strRazon receives
    ''' the cancellation reason if one was given, otherwise the postponement reason.
    ''' </summary>
    Private Function Editar(ByRef strRazon As String) As Boolean
        Dim result As Boolean = False
        Dim bEsConceptoLibreTexto As Boolean = False
        Dim frmCerrarSiNo As enResultadoDePantalla = enResultadoDePantalla.Cancel
        Dim resultMsg As enResultadoDePantalla = enResultadoDePantalla.Nada
        Dim estado As SimpleItem = Nothing
        Dim strMsg As String = String.Empty
        Dim strRazonLogN As String = String.Empty
        Dim strRazonLogSaldo As String = String.Empty
        Dim EmpresaPref As EmpresaSeleccionada = Nothing


        estado = Nothing
        EmpresaPref = Nothing
        bEsConceptoLibreTexto = False

        EmpresaPref = SistemaPreferencias.EmpresaSeleccionada
        bEsConceptoLibreTexto = EmpresaPref.ParametroConceptoPermiteLibreTexto

        ' Manejar si el Apunte es para editar.
        If Not (Me._apunte Is Nothing) Then
            result = True

            ' Manejar el ChangeLog preguntar si esta seguro de marcarlo como cancelado.
            If EmpresaPref.ParametroLogsDeApuntes And _
                    Not (Me.cboEstatus.SelectedItem.ItemID = Me._originalEstatus) And _
                    Me.cboEstatus.SelectedItem.ItemID = enDBApunteEstatus.Cancelado Then
                ' Changing the status to Cancelado while entry logs are kept needs a reason. OK
                ' wraps it as "##**37623**## [reason]." and Cancel stops the save.
                resultMsg = AyudaPantalla.MostrarConfirmacionYRazonModal(Me, Me.Header, SoporteDeIdiomas.TomarTexto(37610), frmConfirmacionYRazon.enConfirmacionYRazonTipo.Information, strRazonLogN)
                If resultMsg = enResultadoDePantalla.OK Then
                    strRazonLogN = "##**n**##".Replace("n", CInt(37623).ToString) & " [" + strRazonLogN + "]."
                Else
                    ' Cambiar activo al Combo box de Estatus
                    Me.cboEstatus.Focus()
                    result = False
                End If
            End If

            ' Moving a Cobro or Pago to a later date without marking it Aplazado needs
            ' confirmation: a reason when logs are kept, Yes/No otherwise. Accepting switches the
            ' status to Aplazado automatically, and refusing stops the save.
            If result And _
                (Me._apunte.IdapunteTipo = enDBApunteTipo.Cobros Or Me._apunte.IdapunteTipo = enDBApunteTipo.Pagos) And _
                Me.dtpFecha.DiaSelecionado > Me._dtOriginalFecha And _
                Not (Me.cboEstatus.SelectedItem.ItemID = enDBApunteEstatus.Aplazado) Then
                ' Mensaje para que el usuario decida una razon.
                If EmpresaPref.ParametroLogsDeApuntes Then
                    resultMsg = AyudaPantalla.MostrarConfirmacionYRazonModal(Me, Me.Header, SoporteDeIdiomas.TomarTexto(37611), frmConfirmacionYRazon.enConfirmacionYRazonTipo.Advertencia, strRazonLogSaldo)
                Else
                    frmCerrarSiNo = AyudaPantalla.MostrarMensajeModal(Me, Me.Header, SoporteDeIdiomas.TomarTexto(37612), frmMsgBox.enMsgBoxTipo.Advertencia, frmMsgBox.enMsgBoxBotones.SiNo, "", "", "")
                End If
                If (EmpresaPref.ParametroLogsDeApuntes And resultMsg = enResultadoDePantalla.OK) Or _
                        (Not (EmpresaPref.ParametroLogsDeApuntes) And frmCerrarSiNo = enResultadoDePantalla.Si) Then
                    ' The reason is wrapped the same way as the cancellation reason, with 37622 as
                    ' the marker number.
                    strRazonLogSaldo = "##**n**##".Replace("n", CInt(37622).ToString) & " [" + strRazonLogSaldo + "]."

                    For Each estado In Me.cboEstatus.ListItems
                        If estado.ItemID = enDBApunteEstatus.Aplazado Then
                            Me.cboEstatus.SelectedItem = estado
                            Exit For
                        End If
                    Next
                Else
                    ' Cambiar activo al DateTimePicker de Fecha
                    Me.dtpFecha.Focus()
                    result = False
                End If
            End If

            ' Solicitar una razon para por que el cambio de Estatus.
            If EmpresaPref.ParametroLogsDeApuntes AndAlso _
                    (result And _
                    Not (Me.cboEstatus.SelectedItem.ItemID = Me._originalEstatus) And _
                    (Me.cboEstatus.SelectedItem.ItemID = enDBApunteEstatus.Aplazado And strRazonLogSaldo.Length = 0)) Then
                ' A change to Aplazado with no reason gathered yet, for example when chosen by
                ' hand rather than by the date rule above, asks for one; Cancel stops the save.
                resultMsg = AyudaPantalla.MostrarConfirmacionYRazonModal(Me, Me.Header, SoporteDeIdiomas.TomarTexto(37613), frmConfirmacionYRazon.enConfirmacionYRazonTipo.Information, strRazonLogSaldo)
                If resultMsg = enResultadoDePantalla.OK Then
                    strRazonLogSaldo = "##**n**##".Replace("n", CInt(37622).ToString) & " [" + strRazonLogSaldo + "]."
                Else
                    ' Cambiar activo al Combo box de Estatus
                    Me.cboEstatus.Focus()
                    result = False
                End If
            End If

            ' Hacer un rollback de la Fecha si el aviso de que es día no laborando.
            If result And EmpresaPref.ParametroRecibirMensajeEnDiasNoLaborables And _
                    Not (Me.dtpFecha.DiaSelecionado = Me._dtOriginalFecha) And _
                    EmpresaPref.EsDiaNoLaborable(Me.dtpFecha.DiaSelecionado) Then
                ' The non-working-day warning is shown only when the date actually changed, so
                ' re-saving an entry already on such a day asks nothing.
                frmCerrarSiNo = AyudaPantalla.MostrarMensajeModal(Me, Me.Header, SoporteDeIdiomas.TomarTexto(37614), frmMsgBox.enMsgBoxTipo.Advertencia, frmMsgBox.enMsgBoxBotones.SiNo, "", "", "")
                If frmCerrarSiNo <> enResultadoDePantalla.Si Then
                    ' Cambiar activo al DateTimePicker de Fecha
                    Me.dtpFecha.Focus()
                    result = False
                End If
            End If

            If result Then
                ' EsCambiarSaldoApunte is only ever turned on here; once True for this entity it
                ' stays True.
                Me._apunte.EsCambiarSaldoApunte = Me._apunte.EsCambiarSaldoApunte Or Me(Me.txtSaldo)
                Me._apunte.IdapunteTipo = Me.cboApunteTipo.SelectedItem.ItemID
                Me._apunte.IdapunteEstatus = Me.cboEstatus.SelectedItem.ItemID
                Me._apunte.IdentidadDestino = Me.cboEntidadDestino.SelectedItem.ItemID
                If cboApunteTipo.SelectedItem.ItemID = enDBApunteTipo.Transferencia Then
                    Me._apunte.IdentidadOrigen = Me.cboEntidadOrigen.SelectedItem.ItemID
                Else
                    ' As in Agregar, only transfers keep an origin, so changing the type away from
                    ' Transferencia writes NULL.
                    Me._apunte.IdentidadOrigen = Nothing
                End If
                If Not Me.cboClienteProveedor.SelectedIndex < 0 Then
                    If Me.cboApunteTipo.SelectedItem.ItemID = enDBApunteTipo.Pagos Then
                        If Me.cboClienteProveedor.SelectedItem.ItemID >= 0 Then
                            Me._apunte.Idproveedor = Me.cboClienteProveedor.SelectedItem.ItemID
                        Else
                            ' Gestion para mandar a NULL.
                            Me._apunte.Idproveedor = Nothing
                        End If
                    ElseIf Me.cboApunteTipo.SelectedItem.ItemID = enDBApunteTipo.Cobros Then
                        If Me.cboClienteProveedor.SelectedItem.ItemID >= 0 Then
                            Me._apunte.Idcliente = Me.cboClienteProveedor.SelectedItem.ItemID
                        Else
                            ' Gestion para mandar a NULL.
                            Me._apunte.Idcliente = Nothing
                        End If
                    End If
                End If
                If bEsConceptoLibreTexto Then
                    Me._apunte.ConceptoApunte = Me.cbeConcepto.Text.Trim()
                Else
                    Me._apunte.ConceptoApunte = Me.cboConcepto.SelectedItem.NombreItem
                End If
                Me._apunte.SaldoApunte = PresentacionNumeros.GetStringAsDouble(Me.txtSaldo.Text.Trim())
                If Me.cboApunteTipo.SelectedItem.ItemID = enDBApunteTipo.Cobros Or _
                        Me.cboApunteTipo.SelectedItem.ItemID = enDBApunteTipo.Pagos Then
                    ' The invoice is written only for Cobros and Pagos; for other types the stored
                    ' value is left as it was.
                    Me._apunte.FacturaApunte = Me.txtFactura.Text.Trim()
                End If
                Me._apunte.FechaApunte = CalendarioInfo.ObtenerPrimerDelDia(Me.dtpFecha.DiaSelecionado)
                Me._apunte.NotasApunte = Me.txtNotas.Text.Trim()

                ' Mandar a llevar a B.D.
                Try
                    SoporteApunte.EditarApunte(Me._apunte, Nothing)
                    ' Both the database and the cached current period are updated. Balances are
                    ' then recomputed from the earlier of the old and new dates: moving an entry
                    ' from the 20th to the 10th, or from the 10th to the 20th, recomputes from the
                    ' 10th in both cases.
                    SistemaPreferencias.ActualPeriodo.EditarExisteApunte(Me._apunte, Me._dtOriginalFecha)

                    ' llevar el origen o destino colocado de la entidad.
                    If Me._dtOriginalFecha < Me._apunte.FechaApunte Then
                        ' Mostrar el saldo de la empresa.
                        SistemaPreferencias.ActualPeriodo.LlevarEmpresaSaldoYRemanente(Me._dtOriginalFecha)
                    Else
                        ' Mostrar el saldo de la empresa.
                        SistemaPreferencias.ActualPeriodo.LlevarEmpresaSaldoYRemanente(Me._apunte.FechaApunte)
                    End If
                    result = True
                Catch ex As Exception
                    strMsg = Environment.NewLine + Environment.NewLine + TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)

                    Call AyudaPantalla.MostrarMensajeModal(Me, Me.Header, SoporteDeIdiomas.TomarTextoConArgs(16007, strMsg), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, "", "", "")
                    result = False

                End Try
            End If
        Else
            ' Without a stored entry there is nothing to edit, so the result is False and no
            ' prompt appears.
            result = False
        End If

        ' Llevar el strRazonLog.
        If result And (strRazonLogN.Length > 0 Or strRazonLogSaldo.Length > 0) Then
            ' The cancellation reason takes precedence over the postponement reason. strRazon is
            ' left untouched when no reason was gathered or the save failed.
            If strRazonLogN.Length > 0 Then
                strRazon = strRazonLogN
            Else
                strRazon = strRazonLogSaldo
            End If
        End If

        Return result

    End Function
End Class
