' Provides a dialog for adding, editing or viewing one alarm: its icon, name, group, level, type
' and notes, plus, for alarm type ID 4 only, the entity types and entities it covers. Both
' constructors store the screen mode, and optionally the alarm, before anything else. They then
' run a fixed chain of initializers that size, place, fill and title the controls and register
' validators, setting EsInitializado last so the change handlers ignore events fired while combos
' are being filled. Later, changing the alarm type re-lays out the optional entity row, and
' checking entity types rebuilds the entity list. On accept, Validar runs the field validators
' plus name and level uniqueness checks, and Aceptar writes the controls into a new or the
' existing AlarmaEntity through SoporteAlarmas.
Imports CysaTo.EntityClasses
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.CollectionClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports AlroVio.SistemaPreferencias
Imports AlroVio
Imports MimeNix
Imports RalvoNia
Imports GTAccesoCapaDatosSoporte
Imports CysaTo

''' <summary>
''' The form keeps its working data in the controls and in the _alarma field; _alarma is Nothing
''' only when the first constructor is used, and most initializers branch on that to choose between
''' blank and prefilled values.
''' </summary>
Public Class frmAlarmaAgregarEditarVisualizar
    Inherits frmBase

#Region "Constructores/Destructores"
    ''' <summary>
    ''' Constructor without an alarm: _alarma stays Nothing, so every initializer takes its "no
    ''' alarm" branch, leaving the text fields empty, the combos without a selection and the entity
    ''' row hidden.
    ''' </summary>
    Sub New(ByVal modoPantalla As DorraVik.IBackgroundSkinBase.enModoPantalla)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.ModoPantalla = modoPantalla
        'propiedades basicas de la pantalla
        Me.InicializarPantalla()
        'Inicializar los controles con los que la pantalla va a mostrar/capturar
        Me.InicializarControlesPresentacionVisual()
        'Llevar los controles a una posicion determinada
        Me.InicializarControlesPosicion()
        'Inicializar los eventos de la pantalla
        Me.InicializarEventosDePantalla()
        'Inicializar los controles para mostrar informacion (valores de texto/imagenes/items en los combos)
        Me.InicializarControles()
        'Cargar los titulos con los valores indicados
        Me.InicializarCamposTitulos()
        'Codigo para inicializar/agregar los validadores a la pantalla
        Me.InicializarValidacion()
        'la pantalla fue inicializada
        Me.EsInitializado = True
    End Sub

    ''' <summary>
    ''' Constructor for an existing alarm, used for editing or viewing; the alarm passed in is the
    ''' object later changed by Editar.
    ''' </summary>
    Sub New(ByVal modoPantalla As DorraVik.IBackgroundSkinBase.enModoPantalla, _
            ByVal alarma As AlarmaEntity)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.ModoPantalla = modoPantalla
        ' Must be assigned before the initializers run, because the layout, titles, validators and
        ' combo filling all read _alarma to decide selections and whether the entity row is shown.
        Me._alarma = alarma
        'propiedades basicas de la pantalla
        Me.InicializarPantalla()
        'Inicializar los controles con los que la pantalla va a mostrar/capturar
        Me.InicializarControlesPresentacionVisual()
        'Llevar los controles a una posicion determinada
        Me.InicializarControlesPosicion()
        'Inicializar los eventos de la pantalla
        Me.InicializarEventosDePantalla()
        'Inicializar los controles para mostrar informacion (valores de texto/imagenes/items en los combos)
        Me.InicializarControles()
        'Cargar los titulos con los valores indicados
        Me.InicializarCamposTitulos()
        'Codigo para inicializar/agregar los validadores a la pantalla
        Me.InicializarValidacion()
        'la pantalla fue inicializada
        Me.EsInitializado = True
    End Sub

#End Region

#Region "Metodos de inicializacion de la pantalla"

    ''' <summary>
    ''' Sets fixed window behaviour and picks the header text and 48x48 image from the screen mode;
    ''' any mode other than the three listed leaves Header and HeaderImage untouched.
    ''' </summary>
    Private Sub InicializarPantalla()

        'inicializar parametros basicos de la pantalla
        Me.PermiteCambiarTamano = False
        Me.PermiteCerrar = True
        ' Later steps depend on this skin object: the layout reads its CabeceraLineaTope and the
        ' titles are drawn through its LlevarTextoTitulo, so it must be created before those
        ' initializers run.
        Me.PantallaBackgroundPaint = New DorraVik.BackgroundSkinPantellaStandard

        'header/image
        Select Case Me.ModoPantalla
            Case DorraVik.IBackgroundSkinBase.enModoPantalla.agregar
                Me.Header = MitaVo.SoporteDeIdiomas.TomarTexto(GTAccesoCapaDatosSoporte.enDBIdiomas.AlarmasAgregarAlarma)
                Me.HeaderImage = My.Resources.AlarmasAgregar48x48
            Case DorraVik.IBackgroundSkinBase.enModoPantalla.editar
                Me.Header = MitaVo.SoporteDeIdiomas.TomarTexto(GTAccesoCapaDatosSoporte.enDBIdiomas.AlarmasEditarAlarma)
                Me.HeaderImage = My.Resources.AlarmasEditar48x48
            Case DorraVik.IBackgroundSkinBase.enModoPantalla.visualizar
                Me.Header = MitaVo.SoporteDeIdiomas.TomarTexto(GTAccesoCapaDatosSoporte.enDBIdiomas.AlarmasVisualizarAlarmaPropiedades)
                Me.HeaderImage = My.Resources.AlarmasVisualizar48x48
        End Select

    End Sub

    ''' <summary>
    ''' Applies the shared font and the standard field and item heights from SchemaFuente to every
    ''' input, so every control on this form matches the application-wide sizing.
    ''' </summary>
    Private Sub InicializarControlesPresentacionVisual()

        Dim mFuente As Font = Nothing
        Dim iCampoHeight As Integer = -1
        Dim iCampoItemHeight As Integer = -1
        Dim iCampoNotasLineas As Integer = -1

        mFuente = DorraVik.SchemaFuente.FuenteCamposContenido
        iCampoHeight = DorraVik.SchemaFuente.CampoTamano
        iCampoNotasLineas = DorraVik.SchemaFuente.CamposContenidoTextoTamano
        iCampoItemHeight = DorraVik.SchemaFuente.CampoTamanoItem
        '
        'cboSimbolo
        '
        Me.cboSimbolo.Font = mFuente
        'txtNombre
        '
        Me.txtNombre.Font = mFuente
        '
        'cboGrupo
        '
        Me.cboGrupo.Font = mFuente
        '
        'txtNivel
        '
        Me.txtNivel.Font = mFuente
        '
        ' cboAlarmaTipo
        '
        Me.cboAlarmaTipo.Font = mFuente
        '
        'cbcEntidadTipo
        '
        Me.cbcEntidadTipo.Font = mFuente
        '
        'cbcEntidad
        '
        Me.cbcEntidad.Font = mFuente
        '
        'txtNotas
        '
        Me.txtNotas.Font = mFuente
        '
        '
        'inicializar parametros de la presentacion visual de los campos donde se despliegan valores
        '
        'cboSimbolo
        '
        Me.cboSimbolo.HeightFixed = iCampoHeight
        'txtNombre
        '
        Me.txtNombre.Height = iCampoHeight
        'cboGrupo.
        '
        Me.cboGrupo.HeightFixed = iCampoHeight
        '
        'txtNivel
        '
        Me.txtNivel.Height = iCampoHeight
        '
        'cboAlarmaTipo
        '
        Me.cboAlarmaTipo.HeightFixed = iCampoHeight
        '
        'cbcEntidadTipo
        '
        Me.cbcEntidadTipo.HeightFixed = iCampoHeight
        '
        'cbcEntidad
        '
        Me.cbcEntidad.HeightFixed = iCampoHeight
        '
        'txtNotas
        If iCampoNotasLineas > 12 Then
            ' The notes box height scales with the content text size, using a smaller factor once
            ' the size exceeds 12. For example, a size of 10 gives 8 + 10 * 4 = 48 pixels, while
            ' 14 gives 8 + 14 * 3 = 50 pixels.
            Me.txtNotas.Height = 8 + iCampoNotasLineas * 3
        Else
            Me.txtNotas.Height = 8 + iCampoNotasLineas * 4
        End If
        '
        'cboSimbolo
        '
        Me.cboSimbolo.ItemHeight = iCampoItemHeight
        '
        'cboGrupo
        '
        Me.cboGrupo.ItemHeight = iCampoItemHeight
        '
        'cboAlarmaTipo
        '
        Me.cboAlarmaTipo.ItemHeight = iCampoItemHeight
        '
        'cbcEntidadTipo
        '
        Me.cbcEntidadTipo.ItemHeight = iCampoItemHeight
        '
        'cbcEntidad
        '
        Me.cbcEntidad.ItemHeight = iCampoItemHeight

    End Sub

    ''' <summary>
    ''' Lays the fields out in rows below the header. Row 0 holds symbol and name, row 1 group and
    ''' level, row 2 the alarm type, row 3 the two entity combos when shown, and the notes on the
    ''' next free row. It then sizes the form to fit.
    ''' </summary>
    Private Sub InicializarControlesPosicion()

        Dim iVerticalDisplacementHount As Integer = -1
        Dim iHorisontalDisplacementCount As Integer = -1
        Dim iVerticalControlPosition As Integer = -1
        Dim iHorisontalControlIncr As Integer = -1
        Dim iVerticalControlIncr As Integer = -1
        Dim iAncho As Integer = -1
        Dim bEditVisualizar As Boolean = False
        Dim bMontrarEntidades As Boolean = False
        '
        'inicializar contadores de posiciones
        '
        iVerticalDisplacementHount = Me.PantallaBackgroundPaint.CabeceraLineaTope + DorraVik.SchemaFuente.PantallaBorde + DorraVik.SchemaFuente.CamposTitulosFuenteTamano
        iHorisontalDisplacementCount = DorraVik.SchemaFuente.PantallaBorde
        iHorisontalControlIncr = DorraVik.SchemaFuente.PantallaControlesIncrHorz
        ' Vertical step between rows; row n sits at the first row's top plus n times this
        ' increment.
        iVerticalControlIncr = DorraVik.SchemaFuente.CampoIncrementoVerticalConCabecera
        Dim iControlVerticalHeight As Integer = DorraVik.SchemaFuente.BotoneHeight
        '
        'inicializar dimenciones
        iAncho = 200
        '
        ' Inicialos estados
        bEditVisualizar = (Me.ModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla.agregar _
                           Or Me.ModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla.editar)
        If Not Me._alarma Is Nothing Then
            ' The entity row starts visible only for an existing alarm of type ID 4; a new alarm
            ' always starts with it hidden until the type combo changes.
            bMontrarEntidades = (Me._alarma.IdalarmaTipo = 4)
        Else
            bMontrarEntidades = False
        End If
        '
        'cboSimbolo
        '
        Me.cboSimbolo.Top = iVerticalDisplacementHount
        Me.cboSimbolo.Left = iHorisontalDisplacementCount * 2
        Me.cboSimbolo.Width = 80
        Me.cboSimbolo.Enabled = bEditVisualizar
        '
        'txtNombre
        '
        Me.txtNombre.Top = iVerticalDisplacementHount
        ' Name starts right after the 80-pixel symbol combo, and its width is 2 * 200 - 80 = 320.
        ' Its right edge therefore lands at border * 2 + 400 + the horizontal increment, the same
        ' as the group/level row and the notes box.
        Me.txtNombre.Left = Me.cboSimbolo.Left + Me.cboSimbolo.Width + iHorisontalControlIncr
        Me.txtNombre.Width = iAncho * 2 - Me.cboSimbolo.Width
        Me.txtNombre.Enabled = bEditVisualizar
        '
        'cboGrupo
        '
        Me.cboGrupo.Top = iVerticalDisplacementHount + iVerticalControlIncr
        Me.cboGrupo.Left = iHorisontalDisplacementCount * 2
        Me.cboGrupo.Width = iAncho
        Me.cboGrupo.Enabled = bEditVisualizar
        '
        'txtNivel
        '
        Me.txtNivel.Top = iVerticalDisplacementHount + iVerticalControlIncr
        ' Level sits in the second column, one horizontal increment to the right of the 200-pixel
        ' group combo.
        Me.txtNivel.Left = Me.cboGrupo.Left + Me.cboGrupo.Width + iHorisontalControlIncr
        Me.txtNivel.Width = iAncho
        Me.txtNivel.Enabled = bEditVisualizar
        '
        'cboAlarmaTipo
        '
        Me.cboAlarmaTipo.Top = iVerticalDisplacementHount + iVerticalControlIncr * 2
        Me.cboAlarmaTipo.Left = iHorisontalDisplacementCount * 2
        Me.cboAlarmaTipo.Width = iAncho
        Me.cboAlarmaTipo.Enabled = bEditVisualizar
        '
        'cbcEntidadTipo
        '
        Me.cbcEntidadTipo.Top = iVerticalDisplacementHount + iVerticalControlIncr * 3
        Me.cbcEntidadTipo.Left = iHorisontalDisplacementCount * 2
        Me.cbcEntidadTipo.Width = iAncho
        Me.cbcEntidadTipo.Enabled = bEditVisualizar
        ' The entity type and entity combos share row 3 and are toggled as a pair here and again
        ' in ManejarAlarmaTipo.
        Me.cbcEntidadTipo.Visible = bMontrarEntidades
        '
        'cbcEntidad
        '
        Me.cbcEntidad.Top = iVerticalDisplacementHount + iVerticalControlIncr * 3
        Me.cbcEntidad.Left = Me.cbcEntidadTipo.Left + Me.cbcEntidadTipo.Width + iHorisontalControlIncr
        Me.cbcEntidad.Width = iAncho
        Me.cbcEntidad.Enabled = bEditVisualizar
        Me.cbcEntidad.Visible = bMontrarEntidades
        '
        'txtNotas
        '
        If bMontrarEntidades = True Then
            ' With the entity row shown, notes move down to row 4; otherwise they take row 3, so
            ' no empty gap appears.
            Me.txtNotas.Top = iVerticalDisplacementHount + iVerticalControlIncr * 4
        Else
            Me.txtNotas.Top = iVerticalDisplacementHount + iVerticalControlIncr * 3
        End If
        Me.txtNotas.Left = iHorisontalDisplacementCount * 2
        Me.txtNotas.Width = iAncho * 2 + iHorisontalControlIncr
        Me.txtNotas.Enabled = bEditVisualizar
        'agrandar la forma
        Me.Width = iHorisontalDisplacementCount * 4 + iAncho * 2 + iHorisontalControlIncr * 1
        ' Height runs to the bottom of the notes box plus room for the buttons and three borders;
        ' ManejarAlarmaTipo repeats this formula whenever the notes box moves.
        Me.Height = Me.txtNotas.Top + Me.txtNotas.Height + iControlVerticalHeight + iHorisontalDisplacementCount * 3

    End Sub

    ''' <summary>
    ''' Draws the localized title above each field through the skin, and passes an empty,
    ''' non-required title for the entity combos unless the alarm is of type ID 4.
    ''' </summary>
    Private Sub InicializarCamposTitulos()

        Dim bMontrarEntidades As Boolean = False
        If Not Me._alarma Is Nothing Then
            bMontrarEntidades = (Me._alarma.IdalarmaTipo = 4)
        Else
            bMontrarEntidades = False
        End If
        ' The third argument set True for the first five fields and False for notes appears to
        ' match which fields get required validators; ManejarAlarmaTipo updates this flag for the
        ' entity combos at run time.
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboSimbolo, MitaVo.SoporteDeIdiomas.TomarTexto(GTAccesoCapaDatosSoporte.enDBIdiomas.AlarmasSimbolo), True)
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtNombre, MitaVo.SoporteDeIdiomas.TomarTexto(GTAccesoCapaDatosSoporte.enDBIdiomas.AlarmasNombre), True)
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboGrupo, MitaVo.SoporteDeIdiomas.TomarTexto(GTAccesoCapaDatosSoporte.enDBIdiomas.AlarmasGrupo), True)
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtNivel, MitaVo.SoporteDeIdiomas.TomarTexto(GTAccesoCapaDatosSoporte.enDBIdiomas.AlarmasNivel), True)
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboAlarmaTipo, MitaVo.SoporteDeIdiomas.TomarTexto(GTAccesoCapaDatosSoporte.enDBIdiomas.AlarmasTipo), True)
        If bMontrarEntidades = True Then
            Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cbcEntidadTipo, MitaVo.SoporteDeIdiomas.TomarTexto(GTAccesoCapaDatosSoporte.enDBIdiomas.TipoComponente), True)
            Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cbcEntidad, MitaVo.SoporteDeIdiomas.TomarTexto(GTAccesoCapaDatosSoporte.enDBIdiomas.Componentes), True)
        Else
            Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cbcEntidadTipo, String.Empty, False)
            Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cbcEntidad, String.Empty, False)
        End If
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtNotas, MitaVo.SoporteDeIdiomas.TomarTexto(GTAccesoCapaDatosSoporte.enDBIdiomas.NotasPoner), False)

    End Sub

    ''' <summary>
    ''' Registers one validator per field with the base form, which uses them in
    ''' CampoValidacionValidarPrimerNivel. Name and notes use free-text validation, and level uses
    ''' real-number validation. View mode registers none, and Validar also returns early in that
    ''' mode.
    ''' </summary>
    Private Sub InicializarValidacion()

        Dim bMontrarEntidades As Boolean = False
        '
        'no agregar validaciones para cuando es visualizar
        If Me.ModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla.visualizar Then Exit Sub
        '
        'Determinar si se desea montarar la informacion de las entidades
        If Not Me._alarma Is Nothing Then
            ' The entity validators are created with this flag and later switched through
            ' CampoValidacionEsRequeridoLlevar whenever the type changes or the entity list is
            ' rebuilt.
            bMontrarEntidades = (Me._alarma.IdalarmaTipo = 4)
        Else
            bMontrarEntidades = False
        End If
        '
        '----- Primer nivel de validaciones en general ------------------------------
        'cboSimbolo
        Me.CampoValidacionAgregar(New QuameDor.CampoValidacionComboBoxDropDownList(Me, Me.errProveedor, Me.cboSimbolo, GTAccesoCapaDatosSoporte.enDBIdiomas.AlarmasSimbolo, _
                        Me.ModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla.agregar, _
                        MitaVo.SoporteDeIdiomas.TomarTexto(GTAccesoCapaDatosSoporte.enDBIdiomas.RequerimientoNecesitarSeleccionarItem), True), True)
        'txtNombre
        Me.CampoValidacionAgregar(New QuameDor.CampoValidacionTextBox(Me, Me.errProveedor, QuameDor.CampoValidacionBase.enValidacionTipo.TextoLibre, Me.txtNombre, GTAccesoCapaDatosSoporte.enDBIdiomas.AlarmasNombre, True, 49), True)
        'cboGrupo
        Me.CampoValidacionAgregar(New QuameDor.CampoValidacionComboBoxDropDownList(Me, Me.errProveedor, Me.cboGrupo, GTAccesoCapaDatosSoporte.enDBIdiomas.AlarmasGrupo, _
                        Me.ModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla.agregar, True), True)
        'txtNivel
        Me.CampoValidacionAgregar(New QuameDor.CampoValidacionTextBox(Me, Me.errProveedor, QuameDor.CampoValidacionBase.enValidacionTipo.NumeroReal, Me.txtNivel, GTAccesoCapaDatosSoporte.enDBIdiomas.AlarmasNivel, True, 30), True)
        'cboAlarmaTipo
        Me.CampoValidacionAgregar(New QuameDor.CampoValidacionComboBoxDropDownList(Me, Me.errProveedor, Me.cboAlarmaTipo, GTAccesoCapaDatosSoporte.enDBIdiomas.AlarmasTipo, _
                        Me.ModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla.agregar, True), True)
        'cbcEntidadTipo
        Me.CampoValidacionAgregar(New QuameDor.CampoValidacionComboBoxCheck(Me, Me.errProveedor, Me.cbcEntidadTipo, enDBIdiomas.TipoComponente, bMontrarEntidades), True)
        'cbcEntidad
        Me.CampoValidacionAgregar(New QuameDor.CampoValidacionComboBoxCheck(Me, Me.errProveedor, Me.cbcEntidad, enDBIdiomas.Componentes, bMontrarEntidades), True)
        'txtNotas
        Me.CampoValidacionAgregar(New QuameDor.CampoValidacionTextBoxMultiline(Me, Me.errProveedor, QuameDor.CampoValidacionBase.enValidacionTipo.TextoLibre, Me.txtNotas, GTAccesoCapaDatosSoporte.enDBIdiomas.NotasPoner, False, 249), True)

    End Sub

    ''' <summary>
    ''' Wires up the three handlers that keep the form consistent after start-up. Each handler
    ''' checks EsInitializado, so events raised while the constructors fill the combos are ignored.
    ''' </summary>
    Private Sub InicializarEventosDePantalla()

        AddHandler cboAlarmaTipo.OnSelectedItemChanged, AddressOf _cboAlarmaTipoOnSelectedItemChanged
        AddHandler cboGrupo.OnSelectedItemChanged, AddressOf _cboGrupoOnSelectedItemChanged
        AddHandler cbcEntidadTipo.OnItemCheck, AddressOf _cbcEntidadTipoOnItemCheck

    End Sub

#End Region

#Region "Metodos para inicializar los campos de los controles con informacion"

    ''' <summary>
    ''' The order matters. LlevarEntidades, called from InicializarEntidad, reads the selected alarm
    ''' type and the checked entity types, so the type combos must be filled before the entity
    ''' combo.
    ''' </summary>
    Private Sub InicializarControles()


        Me.InicializarSimbolos()
        Me.InicializarGrupos()
        Me.InicializarAlarmaTipo()
        Me.InicializarVarias()
        Me.InicializarEntidadTipo()
        Me.InicializarEntidad()
    End Sub

    ''' <summary>
    ''' Fills the symbol combo with one image-only item per alarm icon and remembers the index of
    ''' the alarm's current icon so it can be selected.
    ''' </summary>
    Private Sub InicializarSimbolos()

        Dim oAlarmaTipos As AlarmaIconCollection = Nothing
        Dim oAlarmaIcono As AlarmaIconEntity = Nothing
        Dim iAlarmaIconoSeleccionado As Integer = -1
        Dim iAlarmaIconoSeleccionadoIndex As Integer = -1
        '
        'Determinar si esta seleccionado uno
        If Not Me._alarma Is Nothing Then
            ' Without an alarm this stays -1; no icon ID is expected to equal -1, so the selected
            ' index also stays -1.
            iAlarmaIconoSeleccionado = Me._alarma.IdalarmaIcon
        End If
        '
        cboSimbolo.NroItemsMostrar = 8
        ' BeginUpdate/EndUpdate bracket the refill so the combo is updated once rather than after
        ' every added item.
        cboSimbolo.BeginUpdate()
        cboSimbolo.Clear()
        '
        oAlarmaTipos = SoporteAlarmas.ObtenerAlarmaIconos()
        For Each oAlarmaIcono In oAlarmaTipos
            '
            If iAlarmaIconoSeleccionado = oAlarmaIcono.IdalarmaIcon Then
                ' AgregarItem returns the new item's index, which is kept only for the alarm's
                ' current icon so it can be selected after filling.
                iAlarmaIconoSeleccionadoIndex = Me.cboSimbolo.AgregarItem( _
                   New SimpleItem(-1, String.Empty, oAlarmaIcono.IdalarmaIcon, Me.GetImageResourceByName(oAlarmaIcono.NombreRibbonAlarmaIcon)))
            Else
                Me.cboSimbolo.AgregarItem( _
                   New SimpleItem(-1, String.Empty, oAlarmaIcono.IdalarmaIcon, Me.GetImageResourceByName(oAlarmaIcono.NombreRibbonAlarmaIcon)))
            End If
        Next
        Me.cboSimbolo.EndUpdate()
        '
        'Determinar el item seleccionado
        Me.cboSimbolo.SelectedIndex = iAlarmaIconoSeleccionadoIndex

    End Sub

    ''' <summary>
    ''' Fills the group combo from the company's alarm groups. Each label includes the group ID and
    ''' its alarm count, for example "&lt;group text&gt; 3 (&lt;groups text&gt;: 5)".
    ''' </summary>
    Private Sub InicializarGrupos()

        Dim iAlarmaGrupoSeleccionadoIndex As Integer = -1
        '
        '
        Dim iIdAlarmaGrupo As Integer = -1
        Dim iNroAlarmas As Integer = -1
        Dim sItemText As String = String.Empty
        Dim sItemText2 As String = String.Empty
        Dim sItemText3 As String = String.Empty
        Dim dtAlarmaGrupos As DataTable = Nothing
        Dim drAlarmaGrupoDR As DataRow = Nothing

        sItemText = MitaVo.SoporteDeIdiomas.TomarTexto(GTAccesoCapaDatosSoporte.enDBIdiomas.AlarmasGrupo)
        sItemText2 = MitaVo.SoporteDeIdiomas.TomarTexto(GTAccesoCapaDatosSoporte.enDBIdiomas.Grupos)
        '
        'poblar combo
        cboGrupo.NroItemsMostrar = 8
        cboGrupo.BeginUpdate()
        cboGrupo.Clear()
        '
        dtAlarmaGrupos = SoporteAlarmas.spObtenerListaAlarmasGrupoPorEmpresa(AlroVio.SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa)
        '
        For Each drAlarmaGrupoDR In dtAlarmaGrupos.Rows
            '            
            iIdAlarmaGrupo = CInt(drAlarmaGrupoDR("IDAlarmaGrupo"))
            ' The count is stored on the item as well as in its text, so
            ' _cboGrupoOnSelectedItemChanged can recompute labels when the selection moves.
            iNroAlarmas = CInt(drAlarmaGrupoDR("NroAlarmas"))
            '
            sItemText3 = sItemText + " " + iIdAlarmaGrupo.ToString() + " (" + sItemText2 + ": " + iNroAlarmas.ToString() + ")"
            If Not Me._alarma Is Nothing Then
                If Me._alarma.IdalarmaGrupo = iIdAlarmaGrupo Then
                    ' The final True marks this group as the one the alarm currently belongs to;
                    ' the handler reads this flag to know which count already includes this alarm.
                    iAlarmaGrupoSeleccionadoIndex = Me.cboGrupo.AgregarItem( _
                       New SimpleItem(-1, _
                       sItemText3, _
                       iIdAlarmaGrupo, _
                       GTAyudaDeIconos.IconoParaComboBox.ObtenerIconoParaAlarmaGrupo(iIdAlarmaGrupo, GTAyudaDeIconos.enAgrupamientos.AlarmaGrupo), iNroAlarmas, True))
                Else
                    Me.cboGrupo.AgregarItem( _
                       New SimpleItem(-1, _
                       sItemText3, _
                       iIdAlarmaGrupo, _
                       GTAyudaDeIconos.IconoParaComboBox.ObtenerIconoParaAlarmaGrupo(iIdAlarmaGrupo, GTAyudaDeIconos.enAgrupamientos.AlarmaGrupo), iNroAlarmas, False))
                End If
            Else
                Me.cboGrupo.AgregarItem( _
                   New SimpleItem(-1, _
                   sItemText3, _
                   iIdAlarmaGrupo, _
                   GTAyudaDeIconos.IconoParaComboBox.ObtenerIconoParaAlarmaGrupo(iIdAlarmaGrupo, GTAyudaDeIconos.enAgrupamientos.AlarmaGrupo), iNroAlarmas, False))
            End If
        Next
        Me.cboGrupo.EndUpdate()
        '
        'Determinar si se selecciono alguno
        Me.cboGrupo.SelectedIndex = iAlarmaGrupoSeleccionadoIndex

    End Sub

    ''' <summary>
    ''' Fills the alarm type combo with localized names, using each type's language text ID as the
    ''' item's first argument and the type ID as the item ID, and selects the alarm's current type
    ''' if there is one.
    ''' </summary>
    Private Sub InicializarAlarmaTipo()

        Dim iAlarmaTipoSeleccionadoIndex As Integer = -1
        '
        Dim oAlarmaTipos As AlarmaTipoCollection = Nothing
        Dim oAlarmaTipo As AlarmaTipoEntity = Nothing
        '
        'poblar combo
        cboAlarmaTipo.NroItemsMostrar = 8
        cboAlarmaTipo.BeginUpdate()
        cboAlarmaTipo.Clear()
        ' The selected item's ItemID from this list is what the rest of the form compares with 4
        ' to decide whether the entity row applies.
        oAlarmaTipos = GTAccesoCapaDatosSoporte.SoporteAlarmas.ObtenerAlarmaTipos()
        For Each oAlarmaTipo In oAlarmaTipos
            If Not Me._alarma Is Nothing Then
                If Me._alarma.IdalarmaTipo = oAlarmaTipo.IdalarmaTipo Then
                    iAlarmaTipoSeleccionadoIndex = Me.cboAlarmaTipo.AgregarItem( _
                               New SimpleItem(oAlarmaTipo.IdidiomaAlarmaTipo, _
                                MitaVo.SoporteDeIdiomas.TomarTexto(CType(oAlarmaTipo.IdidiomaAlarmaTipo, enDBIdiomas)), _
                                oAlarmaTipo.IdalarmaTipo))
                Else
                    Me.cboAlarmaTipo.AgregarItem( _
                               New SimpleItem(oAlarmaTipo.IdidiomaAlarmaTipo, _
                                MitaVo.SoporteDeIdiomas.TomarTexto(CType(oAlarmaTipo.IdidiomaAlarmaTipo, enDBIdiomas)), _
                                oAlarmaTipo.IdalarmaTipo))
                End If
            Else
                Me.cboAlarmaTipo.AgregarItem( _
                           New SimpleItem(oAlarmaTipo.IdidiomaAlarmaTipo, _
                            MitaVo.SoporteDeIdiomas.TomarTexto(CType(oAlarmaTipo.IdidiomaAlarmaTipo, enDBIdiomas)), _
                            oAlarmaTipo.IdalarmaTipo))
            End If
        Next
        Me.cboAlarmaTipo.EndUpdate()
        '
        'determinar si se selecciono alguno
        Me.cboAlarmaTipo.SelectedIndex = iAlarmaTipoSeleccionadoIndex

    End Sub

    ''' <summary>
    ''' Fills the entity type checklist. For an existing alarm, it checks only the types of the
    ''' entities already linked to it; for a new alarm, it checks every type.
    ''' </summary>
    Private Sub InicializarEntidadTipo()

        Dim bSeleccionarItem As Boolean = False
        Dim oEntidadTipo As EntidadTipoEntity = Nothing
        Dim oEntidadTipoColl As EntidadTipoCollection = Nothing
        Dim blAlarmaEntidadCollAux As List(Of Integer) = Nothing
        Dim oAlarmaEntidad As AlarmaEntidadEntity = Nothing

        ' Builds a list of the distinct entity type IDs among the alarm's linked entities,
        ' skipping duplicates so each type is listed once.
        If Not Me._alarma Is Nothing Then
            'Element lst of entidades that originally compose the alarm
            blAlarmaEntidadCollAux = New List(Of Integer)
            'Iterar por todos los elementos y poner los que estan activos
            For Each oAlarmaEntidad In Me._alarma.GetMultiAlarmaEntidad(False)
                'Determinar si ya estan agregados
                If Not (blAlarmaEntidadCollAux.Contains(oAlarmaEntidad.Entidad.IdentidadTipo)) Then blAlarmaEntidadCollAux.Add(oAlarmaEntidad.Entidad.IdentidadTipo)
            Next

        End If
        '
        cbcEntidadTipo.NingunItemSeleccionadoText = "(" + MitaVo.SoporteDeIdiomas.TomarTexto(enDBIdiomas.NingunItemSeleccionado) + ")"
        cbcEntidadTipo.NroItemsMostrar = 8
        cbcEntidadTipo.BeginUpdate()
        cbcEntidadTipo.Clear()
        cbcEntidadTipo.ItemTodosMostrar = True
        ' Enables a "[all]" entry at the top of the checklist, with localized text in brackets.
        cbcEntidadTipo.ItemTodosTexto = "[" + MitaVo.SoporteDeIdiomas.TomarTexto(enDBIdiomas.Todos) + "]"
        oEntidadTipoColl = GTAccesoCapaDatosSoporte.SoporteEntidadTipo.ObtenerEntidadTipo()
        For Each oEntidadTipo In oEntidadTipoColl
            'determinar si es seleccionado
            If Not Me._alarma Is Nothing Then
                'determinar si se selecciona o no este item
                bSeleccionarItem = blAlarmaEntidadCollAux.Contains(oEntidadTipo.IdentidadTipo)
            Else
                ' Nothing is linked yet, so every type starts checked, and LlevarEntidades will
                ' then list and check every entity.
                bSeleccionarItem = True
            End If
            '
            'Agregar el item
            Me.cbcEntidadTipo.AgregarItem( _
                       oEntidadTipo.IdidiomaEntidadTipo, _
                       MitaVo.SoporteDeIdiomas.TomarTexto(CType(oEntidadTipo.IdidiomaEntidadTipo, enDBIdiomas)), _
                       oEntidadTipo.IdentidadTipo, _
                       bSeleccionarItem, oEntidadTipo)
        Next
        cbcEntidadTipo.EndUpdate()

    End Sub

    ''' <summary>
    ''' Sets the entity checklist's placeholder and "all" entry, then fills it. An existing alarm
    ''' starts with its linked entities checked, while a new alarm starts with every listed entity
    ''' checked.
    ''' </summary>
    Private Sub InicializarEntidad()

        cbcEntidad.NingunItemSeleccionadoText = "(" + MitaVo.SoporteDeIdiomas.TomarTexto(enDBIdiomas.NingunItemSeleccionado) + ")"
        cbcEntidad.NroItemsMostrar = 8
        cbcEntidad.ItemTodosMostrar = True
        cbcEntidad.ItemTodosTexto = "[" + MitaVo.SoporteDeIdiomas.TomarTexto(enDBIdiomas.Todos) + "]"
        Me.LlevarEntidades(False, Not Me._alarma Is Nothing)
    End Sub

    ''' <summary>
    ''' Copies name, formatted level and notes from the alarm into the text boxes, trimming the
    ''' text; notes are tested for a database null first so Trim is never called on a null value.
    ''' </summary>
    Private Sub InicializarVarias()


        If Not Me._alarma Is Nothing Then
            Me.txtNombre.Text = Me._alarma.NombreAlarma.Trim
            Me.txtNivel.Text = AlroVio.PresentacionNumeros.GetDoubleAsString(Me._alarma.NivelAlarma, True)
            If Me._alarma.TestCurrentFieldValueForNull(AlarmaFieldIndex.NotasAlarma) Then
                Me.txtNotas.Text = String.Empty
            Else
                Me.txtNotas.Text = Me._alarma.NotasAlarma.Trim
            End If
        Else
            Me.txtNombre.Text = String.Empty
            Me.txtNivel.Text = String.Empty
            Me.txtNotas.Text = String.Empty
        End If

    End Sub

#End Region

#Region "Manejadores de eventos para llevar cambios dentro de la forma"

    ''' <summary>
    ''' Rewrites every group label so the counts preview the move of this alarm to the selected
    ''' group. The original group shows one fewer unless it is selected, and the selected group
    ''' shows one more unless it is the original. For example, with the alarm in group 3 (5 alarms)
    ''' and group 7 (2 alarms) selected, group 7 reads 3 and group 3 reads 4.
    ''' </summary>
    Private Sub _cboGrupoOnSelectedItemChanged(ByVal sender As MimeNix.GTComboBoxDropDownList, ByVal item As RalvoNia.SimpleItem)

        Dim sItemText As String = String.Empty
        Dim sItemText2 As String = String.Empty
        Dim sItemText3 As String = String.Empty
        '
        If Not Me.EsInitializado Then Exit Sub
        sItemText = MitaVo.SoporteDeIdiomas.TomarTexto(GTAccesoCapaDatosSoporte.enDBIdiomas.AlarmasGrupo)
        sItemText2 = MitaVo.SoporteDeIdiomas.TomarTexto(GTAccesoCapaDatosSoporte.enDBIdiomas.Grupos)
        ' Each item's stored count and original-group flag are set by InicializarGrupos, so labels
        ' are always recomputed from the starting counts and never build up over repeated
        ' selections.
        For Each itemActual As SimpleItem In Me.cboGrupo.ListItems
            If itemActual Is Me.cboGrupo.SelectedItem Then
                If CType(itemActual.ItemTag2, Boolean) = True Then
                    sItemText3 = sItemText + " " + itemActual.ItemID.ToString() + " (" + sItemText2 + ": " + CType(itemActual.ItemTag, Integer).ToString() + ")"
                Else
                    sItemText3 = sItemText + " " + itemActual.ItemID.ToString() + " (" + sItemText2 + ": " + (CType(itemActual.ItemTag, Integer) + 1).ToString() + ")"
                End If
            Else
                If CType(itemActual.ItemTag2, Boolean) = True Then
                    sItemText3 = sItemText + " " + itemActual.ItemID.ToString() + " (" + sItemText2 + ": " + (CType(itemActual.ItemTag, Integer) - 1).ToString() + ")"
                Else
                    sItemText3 = sItemText + " " + itemActual.ItemID.ToString() + " (" + sItemText2 + ": " + CType(itemActual.ItemTag, Integer).ToString() + ")"
                End If
            End If
            itemActual.NombreItem = sItemText3
        Next
    End Sub

    ''' <summary>
    ''' On a type change, shows or hides the entity row and re-lays out the form, then repaints so
    ''' the skin redraws the field titles.
    ''' </summary>
    Private Sub _cboAlarmaTipoOnSelectedItemChanged(ByVal sender As MimeNix.GTComboBoxDropDownList, ByVal item As RalvoNia.SimpleItem)
        If Not Me.EsInitializado Then Exit Sub
        Me.ManejarAlarmaTipo()
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' On checking or unchecking an entity type, rebuilds the entity list for the checked types
    ''' while keeping the entities already checked.
    ''' </summary>
    Private Sub _cbcEntidadTipoOnItemCheck(ByVal sender As MimeNix.GTComboBoxCheck, ByVal item As RalvoNia.SimpleItemCheckList)
        If Not Me.EsInitializado Then Exit Sub
        Me.ManejarEntidadTipo()
        Me.Invalidate()

    End Sub

    ''' <summary>
    ''' Loads a named image from this assembly's resources. Because DirectCast is used, a missing
    ''' name yields Nothing and a non-image resource raises InvalidCastException. A new
    ''' ResourceManager is created on every call.
    ''' </summary>
    Private Function GetImageResourceByName(ByVal strName As String) As Image

        Dim img As Image
        Dim rm As New System.Resources.ResourceManager("ElviLin.Resources", _
              System.Reflection.Assembly.GetExecutingAssembly())

        img = DirectCast(rm.GetObject(strName), Image)
        Return img

    End Function

    ''' <summary>
    ''' Recomputes the same row positions as InicializarControlesPosicion and shows the entity row
    ''' only while the selected type has ID 4 (no selection counts as hidden). It then moves the
    ''' notes box, resizes the form, and switches the entity titles and the required flag to match.
    ''' </summary>
    Private Sub ManejarAlarmaTipo()

        Dim iVerticalDisplacementHount As Integer = -1
        Dim iHorisontalDisplacementCount As Integer = -1
        Dim iVerticalControlIncr As Integer = -1
        Dim iControlVerticalHeight As Integer = -1
        Dim bVisibles As Boolean = False
        '
        'inicializar contadores de posiciones
        '
        iVerticalDisplacementHount = Me.PantallaBackgroundPaint.CabeceraLineaTope + DorraVik.SchemaFuente.PantallaBorde + DorraVik.SchemaFuente.CamposTitulosFuenteTamano
        iHorisontalDisplacementCount = DorraVik.SchemaFuente.PantallaBorde
        iVerticalControlIncr = DorraVik.SchemaFuente.CampoIncrementoVerticalConCabecera
        iControlVerticalHeight = DorraVik.SchemaFuente.BotoneHeight
        ' OrElse is needed here: with nothing selected, reading ItemID would fail on a null item.
        If Me.cboAlarmaTipo.SelectedItem Is Nothing OrElse Me.cboAlarmaTipo.SelectedItem.ItemID <> 4 Then
            bVisibles = False
        Else
            bVisibles = True
        End If
        '
        'cbcEntidadTipo
        Me.cbcEntidadTipo.Visible = bVisibles
        'cbcEntidad
        Me.cbcEntidad.Visible = bVisibles
        'txtNotas
        If bVisibles = True Then
            Me.txtNotas.Top = iVerticalDisplacementHount + iVerticalControlIncr * 4
        Else
            Me.txtNotas.Top = iVerticalDisplacementHount + iVerticalControlIncr * 3
        End If
        ' Same height formula as the initial layout, so the form grows or shrinks by exactly one
        ' row step when the entity row appears or disappears.
        Me.Height = Me.txtNotas.Top + Me.txtNotas.Height + iControlVerticalHeight + iHorisontalDisplacementCount * 3
        '
        'hacer visibles las validaciones o ocultarlas
        'cbcEntidadTipo
        If bVisibles = True Then
            '
            'titulo
            Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cbcEntidadTipo, MitaVo.SoporteDeIdiomas.TomarTexto(GTAccesoCapaDatosSoporte.enDBIdiomas.TipoComponente), True)
            '
            'validacion
            Me.CampoValidacionEsRequeridoLlevar(cbcEntidadTipo, True)
            '
            'titulo
            Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cbcEntidad, MitaVo.SoporteDeIdiomas.TomarTexto(GTAccesoCapaDatosSoporte.enDBIdiomas.Componentes), False)
            '
            'Manejar la entidad tipo
            Me.ManejarEntidadTipo()
        Else
            '
            'titulo
            Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cbcEntidadTipo, String.Empty, False)
            '
            'validacion
            Me.CampoValidacionEsRequeridoLlevar(cbcEntidadTipo, False)
            '
            'titulo
            Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cbcEntidad, String.Empty, False)
        End If

    End Sub

    Private Sub ManejarEntidadTipo()

        Me.LlevarEntidades(True)

    End Sub

    ''' <summary>
    ''' Rebuilds the entity checklist from the entities of every checked entity type in the selected
    ''' company. The first flag keeps the entities checked now; the second checks the alarm's linked
    ''' entities instead. With neither flag, every entity is checked.
    ''' </summary>
    Private Sub LlevarEntidades(ByVal bMantenerSeleccionados As Boolean, _
                            Optional ByVal bInicializarSeleccionada As Boolean = False)

        Dim bSeleccionarItem As Boolean = False
        Dim sItemNombre As String = String.Empty
        Dim oEntidades As EntidadCollection = Nothing
        Dim oEntidadesSeleccionados As List(Of Integer) = Nothing
        Dim oAlarmaEntidad As AlarmaEntidadEntity = Nothing
        Dim oEntidadCBCheckItem As SimpleItemCheckList = Nothing
        Dim oEntidad As EntidadEntity = Nothing
        '
        Dim bVisibleValidaciones As Boolean = False
        '
        'detenerminar si los mensajes de validacion deberan de ser montrados
        If Me.cboAlarmaTipo.SelectedItem Is Nothing OrElse Me.cboAlarmaTipo.SelectedItem.ItemID <> 4 Then
            bVisibleValidaciones = False
        Else
            bVisibleValidaciones = True
        End If
        'detenerminar que items estan seleccionados
        If bInicializarSeleccionada = True Then
            'Element lst of entidades that originally compose the alarm
            oEntidadesSeleccionados = New List(Of Integer)
            ' Only reached when an alarm exists, because InicializarEntidad passes True solely in
            ' that case; it reads the linked entity IDs without duplicates.
            For Each oAlarmaEntidad In Me._alarma.GetMultiAlarmaEntidad(False)
                'Determinar si ya estan agregados
                If Not (oEntidadesSeleccionados.Contains(oAlarmaEntidad.Identidad)) Then _
                     oEntidadesSeleccionados.Add(oAlarmaEntidad.Identidad)
            Next
        Else
            'Determinar si guarda el estado de los items seleccionados
            If bMantenerSeleccionados = True Then
                'guardar el estado preseler
                oEntidadesSeleccionados = New List(Of Integer)
                ' The current checked IDs are copied before Clear, since clearing the list would
                ' lose them.
                oEntidadesSeleccionados.AddRange(Me.cbcEntidad.CheckedItemsComoIdList)
            End If
        End If
        ' 
        'title
        Me.cbcEntidad.BeginUpdate()
        ' When bMantenerSeleccionados is False and there is no alarm, the selection list stays
        ' Nothing; the If operator below never reads it in that case.
        Me.cbcEntidad.Clear()
        'no preguntar por ningun elemento si no hay tipos de entidad seleccionados
        If Me.cbcEntidadTipo.CheckedItems.Count > 0 Then
            Me.cbcEntidad.ItemTodosMostrar = True
            For Each oEntidadCBCheckItem In Me.cbcEntidadTipo.CheckedItems
                ' One query per checked entity type, run with the selected company's ID; the
                ' combined results fill a single flat list.
                oEntidades = GTAccesoCapaDatosSoporte.SoporteEntidades.ObtenerEntidades(AlroVio.SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, _
                                                                                         CType(oEntidadCBCheckItem.ItemID, GTAccesoCapaDatosSoporte.enDBEntidadTipo), _
                                                                                         True, True)
                For Each oEntidad In oEntidades
                    'determinar si esta o no selccionado
                    If bInicializarSeleccionada = True Then
                        'cargar los datos seleccionados por el agregar
                        bSeleccionarItem = oEntidadesSeleccionados.Contains(oEntidad.Identidad)
                    Else
                        'saber si se desea mantener la seleccion del item
                        bSeleccionarItem = If(bMantenerSeleccionados, oEntidadesSeleccionados.Contains(oEntidad.Identidad), True)
                    End If
                    'Determineas si el item activo o no
                    If oEntidad.EsActivoEntidad = True Then
                        sItemNombre = oEntidad.NombreEntidad
                    Else
                        ' Inactive entities are still listed so existing links stay visible, but
                        ' their names are wrapped in brackets to set them apart.
                        sItemNombre = "[" + oEntidad.NombreEntidad + "]"
                    End If
                    'agregar el item
                    Me.cbcEntidad.AgregarItem( _
                                   New SimpleItemCheckList(-1, _
                                                           sItemNombre, _
                                                           oEntidad.Identidad, _
                                                           bSeleccionarItem))
                Next
            Next
            Me.cbcEntidad.EndUpdate()
            Me.cbcEntidad.MostrarTextoDinamicamente = True
            Me.cbcEntidad.Enabled = True
            ' During construction the title and required state are left alone, because
            ' InicializarCamposTitulos and InicializarValidacion register them afterwards.
            If Me.EsInitializado = True Then
                'Cado para llevar el titulo
                Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cbcEntidad, bVisibleValidaciones)
                'Codigo llevar el que sea requerido
                Me.CampoValidacionEsRequeridoLlevar(cbcEntidad, bVisibleValidaciones)
            End If
        Else
            'No hacer nada si no hay elementos
            Me.cbcEntidad.ItemTodosMostrar = False
            Me.cbcEntidad.EndUpdate()
            Me.cbcEntidad.MostrarTextoDinamicamente = False
            ' With no entity type checked, the combo is disabled and shows a bracketed "no item
            ' available" text instead of the item list.
            Me.cbcEntidad.Text = "[" + MitaVo.SoporteDeIdiomas.TomarTexto(GTAccesoCapaDatosSoporte.enDBIdiomas.NingunItemDisponible) + "]"
            Me.cbcEntidad.Enabled = False
            If Me.EsInitializado = True Then
                'Cado para llevar el titulo
                Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cbcEntidad, False)
                'Codigo llevar el que sea requerido
                Me.CampoValidacionEsRequeridoLlevar(cbcEntidad, False)
            End If
        End If
        'borrar cualquier mensaje de error
        If Me.EsInitializado = True Then Me.CampoValidacionLimpiarError(cbcEntidad)

    End Sub
#End Region

#Region "Validacion/Aceptacion de la pantalla"

    ''' <summary>
    ''' Holds the alarm being edited or viewed. Agregar replaces it with the newly built entity, so
    ''' after a successful add the Alarma property returns the new alarm.
    ''' </summary>
    Private _alarma As AlarmaEntity = Nothing

    Public ReadOnly Property Alarma() As AlarmaEntity
        Get
            Return Me._alarma
        End Get
    End Property

    ''' <summary>
    ''' Returns True at once in view mode. Otherwise it starts from the result of the registered
    ''' field validators and adds two checks through SoporteAlarmas: one on the name, and one on the
    ''' level within the alarm type. Any failure sets an error on that field and makes the result
    ''' False.
    ''' </summary>
    Protected Overrides Function Validar() As Boolean

        Dim bRes As Boolean = True
        Dim bExiste As Boolean = False
        Dim sAux() As String
        Dim oEmpresaSel As AlroVio.EmpresaSeleccionada = Nothing
        '
        oEmpresaSel = AlroVio.SistemaPreferencias.EmpresaSeleccionada
        '
        If Me.ModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla.visualizar Then Return True
        '--------------------------------------------------------------------------------------
        'llamar al codigo base de la validacion para que se hagan las validaciones que son 
        'basadas en el LLBL
        bRes = Me.CampoValidacionValidarPrimerNivel()
        '

        If Me.CampoValidacionPassedValidacion(Me.txtNombre) AndAlso Me.txtNombre.Text.Trim.Length > 0 Then
            ' When adding, -1 is passed as the alarm ID; when editing, the alarm's own ID is
            ' passed in its place.
            If Me.ModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla.agregar Then
                bExiste = SoporteAlarmas.VerificaAlarmaNombreUnico(oEmpresaSel.Empresa.Idempresa, Me.txtNombre.Text.Trim, -1)
            Else
                bExiste = SoporteAlarmas.VerificaAlarmaNombreUnico(oEmpresaSel.Empresa.Idempresa, Me.txtNombre.Text.Trim, Me._alarma.Idalarma)
            End If
            ' A False result from the name check is reported with the trimmed name inserted into
            ' the localized warning text.
            If bExiste = False Then
                ReDim sAux(0)
                sAux(0) = Me.txtNombre.Text.Trim
                Me.CampoValidacionSetError(Me.txtNombre, MitaVo.SoporteDeIdiomas.TomarTextoConArgs(GTAccesoCapaDatosSoporte.enDBIdiomas.AlarmasValidacionNombreAdvertencia, sAux))
                bRes = False
            End If
        End If

        If Me.CampoValidacionPassedValidacion(Me.cboAlarmaTipo) _
            And Me.CampoValidacionPassedValidacion(Me.txtNivel) Then
            ' The level check is skipped for type ID 4 and for an empty level. It runs only when
            ' both the type and level fields passed their own validators, so a type is selected
            ' and the level text parses as a number.
            If Not Me.cboAlarmaTipo.SelectedItem.ItemID = 4 _
                And Me.txtNivel.Text.Trim.Length > 0 Then
                If Me.ModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla.agregar Then
                    bExiste = SoporteAlarmas.VerificaAlarmaNivelUnico(oEmpresaSel.Empresa.Idempresa, _
                                                                      CType(Me.cboAlarmaTipo.SelectedItem.ItemID, GTAccesoCapaDatosSoporte.enDBAlarmaTipo), _
                                                                      PresentacionNumeros.GetStringAsDouble( _
                                                                      Me.txtNivel.Text.Trim), -1)
                Else
                    ' Editing passes the alarm's own ID in place of -1, in the same way as the
                    ' name check.
                    bExiste = SoporteAlarmas.VerificaAlarmaNivelUnico(oEmpresaSel.Empresa.Idempresa, _
                                                                      CType(Me.cboAlarmaTipo.SelectedItem.ItemID, GTAccesoCapaDatosSoporte.enDBAlarmaTipo), _
                                                                      PresentacionNumeros.GetStringAsDouble( _
                                                                      Me.txtNivel.Text.Trim), _
                                                                      Me._alarma.Idalarma)
                End If
                ' A False result marks the level as rejected; the message shows the text as typed,
                ' untrimmed.
                If bExiste = False Then
                    ReDim sAux(0)
                    sAux(0) = Me.txtNivel.Text
                    Me.CampoValidacionSetError(Me.txtNivel, MitaVo.SoporteDeIdiomas.TomarTextoConArgs(GTAccesoCapaDatosSoporte.enDBIdiomas.AlarmasValidacionNivelErrorEsIgual, sAux))
                    bRes = False
                End If
            End If
        End If

        Return bRes

    End Function

    ''' <summary>
    ''' Sends the save to Agregar or Editar according to the mode; view mode saves nothing and
    ''' returns True.
    ''' </summary>
    Protected Overrides Function Aceptar() As Boolean

        Dim bRes As Boolean = True
        Select Case Me.ModoPantalla
            Case DorraVik.IBackgroundSkinBase.enModoPantalla.agregar
                bRes = Me.Agregar()
            Case DorraVik.IBackgroundSkinBase.enModoPantalla.editar
                bRes = Me.Editar()
        End Select
        Return bRes
    End Function

    ''' <summary>
    ''' Builds a new AlarmaEntity from the controls, links the checked entities only when the type
    ''' ID is 4, and saves it for the selected company. On an exception, it shows the innermost
    ''' error message in a modal box and returns False.
    ''' </summary>
    Private Function Agregar() As Boolean
        Dim bRes As Boolean = True
        Dim sError As String = String.Empty
        Dim oAlarmaEntidad As SimpleItemCheckList = Nothing
        Dim ex As Exception = Nothing
        '
        'establecer los datos de la alarma
        Me._alarma = New AlarmaEntity
        ' The combos' SelectedItem is read without a null check, so this relies on Validar having
        ' required a selection in each combo.
        Me._alarma.IdalarmaTipo = Me.cboAlarmaTipo.SelectedItem.ItemID
        Me._alarma.IdalarmaIcon = Me.cboSimbolo.SelectedItem.ItemID
        Me._alarma.NombreAlarma = Me.txtNombre.Text.Trim
        Me._alarma.IdalarmaGrupo = Me.cboGrupo.SelectedItem.ItemID
        ' The level text is converted back with the same PresentacionNumeros helper that formats
        ' it in InicializarVarias.
        Me._alarma.NivelAlarma = PresentacionNumeros.GetStringAsDouble(Me.txtNivel.Text.Trim)
        Me._alarma.NotasAlarma = Me.txtNotas.Text.Trim
        'agregar las entidades si esta seleccionada alguna
        If Me._alarma.IdalarmaTipo = 4 Then
            'iterar por todos los seleccionados y agregarlos
            For Each oAlarmaEntidad In Me.cbcEntidad.CheckedItems
                'Crear el AlarmaEntidad
                Dim nAlarmaEntidadAux As AlarmaEntidadEntity
                ' Each checked entity becomes a new AlarmaEntidad row in the alarm's collection;
                ' the checked list can include the "all" entry only as far as CheckedItems returns
                ' it.
                nAlarmaEntidadAux = Me._alarma.GetMultiAlarmaEntidad(False).AddNew()
                nAlarmaEntidadAux.Identidad = oAlarmaEntidad.ItemID

            Next
        End If
        '
        'Agregar la alarma
        Try
            ' The save runs only after the entity links have been added, so the alarm and its
            ' links are sent to AgregarAlarma together.
            SoporteAlarmas.AgregarAlarma(AlroVio.SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, Me._alarma)
            bRes = True
        Catch ex
            'error inesperado
            sError = Environment.NewLine + Environment.NewLine + TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            ' The error text is placed after two line breaks inside the localized "unexpected
            ' error while adding" message.
            AyudaPantalla.MostrarMensajeModal(Me, Me.Header, MitaVo.SoporteDeIdiomas.TomarTextoConArgs(GTAccesoCapaDatosSoporte.enDBIdiomas.AlarmasErrorInesperadoAlAgregarAlarma, sError), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, "", "", "")
            bRes = False
        End Try
        Return bRes
    End Function

    ''' <summary>
    ''' Copies the controls back into the existing alarm and passes EditarAlarma the checked entity
    ''' IDs. The list is passed even when the type is not 4, and on failure the error is shown and
    ''' False is returned.
    ''' </summary>
    Private Function Editar() As Boolean
        Dim bRes As Boolean = True
        Dim oEntidadSelec As List(Of Integer) = Nothing
        Dim sError As String = String.Empty
        '
        'establecer los datos de la alarma
        Me._alarma.IdalarmaTipo = Me.cboAlarmaTipo.SelectedItem.ItemID
        Me._alarma.IdalarmaIcon = Me.cboSimbolo.SelectedItem.ItemID
        Me._alarma.NombreAlarma = Me.txtNombre.Text.Trim
        Me._alarma.IdalarmaGrupo = Me.cboGrupo.SelectedItem.ItemID
        Me._alarma.NivelAlarma = PresentacionNumeros.GetStringAsDouble(Me.txtNivel.Text.Trim)
        Me._alarma.NotasAlarma = Me.txtNotas.Text.Trim
        'obtnener la collecction de elementos seleccionados
        oEntidadSelec = Me.cbcEntidad.CheckedItemsComoIdList
        'Actualizar la alarma
        Try
            ' Unlike Agregar, the entity links are not added to the entity here; they are handed
            ' to EditarAlarma as a plain ID list.
            GTAccesoCapaDatosSoporte.SoporteAlarmas.EditarAlarma(Me._alarma, oEntidadSelec)
            bRes = True
        Catch ex As Exception
            'error inesperado
            sError = Environment.NewLine + Environment.NewLine + TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            AyudaPantalla.MostrarMensajeModal(Me, Me.Header, MitaVo.SoporteDeIdiomas.TomarTextoConArgs(GTAccesoCapaDatosSoporte.enDBIdiomas.AlarmasErrorInesperadoAlEditarDatosAlarma, sError), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, "", "", "")
            bRes = False
        End Try
        Return bRes
    End Function

#End Region


End Class
