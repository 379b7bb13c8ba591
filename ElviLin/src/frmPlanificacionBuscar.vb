' Implements a search dialog for planning records. The constructor takes a dictionary of criteria
' keyed by enDBCriterioBusquedaPlanificacion and uses it to fill the date pickers, text boxes and
' multi-check combos; any key that is absent falls back to a default, which is everything checked,
' an empty text or the company date bounds. On Aceptar, Buscar rebuilds that dictionary from the
' controls, and the caller reads it back through CriterioBusqueda. Buscar writes the same key
' formats that the Inicializar methods read, so a returned dictionary can be passed to a new
' instance to reopen the screen in the same state. The checked apunte types decide which concepts
' load and whether the client and supplier combos are usable, and the checked entity types decide
' which destinations load. The flags _bCobroSeleccionado, _bPagoSeleccionado and EsInitializado
' link these steps, so the order of calls in the constructor matters.
Imports MimeNix
Imports RalvoNia
Imports CysaTo
Imports CysaTo.EntityClasses
Imports CysaTo.CollectionClasses
Imports GTAccesoCapaDatosSoporte
Imports GTAyudaDeIconos
Imports DorraVik
Imports QuameDor
Imports AlroVio
Imports MitaVo


''' <summary>
''' Relies on its base form, through MyBase and Overrides, for ModoPantalla, EsInitializado, the
''' CampoValidacion helpers, PantallaBackgroundPaint and the Aceptar, Limpiar, Validar and OnDirty
''' hooks. Its own job is to present one criteria dictionary for editing and return it.
''' </summary>
Public Class frmPlanificacionBuscar


#Region "Constructor"
    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' <param name="dicCriterioBusqueda">
    ''' Diccionario con las condiciones iniciales que ser?n puestas en los controles de esta pantalla.
    ''' </param>
    Public Sub New(ByVal dicCriterioBusqueda As Dictionary(Of enDBCriterioBusquedaPlanificacion, Object))

        InitializeComponent()

        'Inicializaci?n de variable B??sicas
        ModoPantalla = IBackgroundSkinBase.enModoPantalla.Buscar


        ' A null argument is replaced by an empty dictionary, so every Inicializar method takes
        ' its default branch: all list items checked, texts empty and dates taken from the
        ' selected company's period bounds.
        If dicCriterioBusqueda Is Nothing Then
            _dicCriterioBusqueda = New Dictionary(Of enDBCriterioBusquedaPlanificacion, Object)
        Else
            ' The caller's dictionary is kept by reference and is only read during initialization.
            ' Buscar later assigns a new instance instead of editing this one, so the caller's
            ' object is not modified by a search.
            _dicCriterioBusqueda = dicCriterioBusqueda
        End If

        'Inicializaci?n del Pantalla
        InicializarPantalla()

        ' Sizing must come before positioning, because the form height is computed from
        ' txtNotas.Height. Positioning sets Enabled on every field, and InicializarControles later
        ' overrides some of those values, such as txtFrequencia. Events are attached before the
        ' controls are filled, which is why every handler tests EsInitializado, set only at the
        ' end. Titles and validators are registered after the fills because they read
        ' _bCobroSeleccionado and _bPagoSeleccionado, which InicializarApunteTipo sets.
        InicializarControlesPresentacionVisual()

        'Inicializaci?n de los controles
        InicializarControlesPosicion()

        'Inicializaci?n de los eventos del Pantalla
        InicializarEventosDePantalla()

        'Inicializaci?n de los controles
        InicializarControles()

        'Inicializaci?n de Textos e Idiommas
        InicializarCamposTitulos()

        'Inicializar La Validaci?n del Pantalla
        InicializarValidacion()

        'Finalmente Controlar los Botones Aceptar, Cancelar, Limpiar
        ManejarHabilitacionBotones()

        'Se pone la bandera para especificar que se ha inicializado el pantalla
        EsInitializado = True

    End Sub
#End Region

#Region "Inicializaci?n de Pantalla"
    ''' <summary>
    ''' Sets fixed-size, closable window behaviour and the localized header text and icon shown by
    ''' the base form.
    ''' </summary>
    Private Sub InicializarPantalla()
        PermiteCambiarTamano = False
        PermiteCerrar = True
        IgnorarIsDirty = True
        ' Must be created here, before InicializarControlesPosicion reads CabeceraLineaTope and
        ' before InicializarCamposTitulos, ManejarCliente and the Llevar methods call
        ' LlevarTextoTitulo on it.
        PantallaBackgroundPaint = New BackgroundSkinPantellaStandard
        Header = SoporteDeIdiomas.TomarTexto(58200)
        HeaderImage = My.Resources.Resources.PlanificacionBuscar_48x48
    End Sub

    ''' <summary>
    ''' Applies the shared SchemaFuente settings to the inputs: the content font, one fixed control
    ''' height for single-line fields and combos, a list item height for the drop-down combos, and a
    ''' multi-line height for txtNotas.
    ''' </summary>
    Private Sub InicializarControlesPresentacionVisual()

        Dim objFuenteTexto As Font = Nothing
        Dim iTamanoControlAltura As Integer = -1, iTamanoTextoControlAltura As Integer = -1
        Dim iTamanoControlItemAltura As Integer = -1

        objFuenteTexto = SchemaFuente.FuenteCamposContenido
        iTamanoControlAltura = SchemaFuente.CampoTamano
        iTamanoTextoControlAltura = SchemaFuente.CamposContenidoTextoTamano
        iTamanoControlItemAltura = SchemaFuente.CampoTamanoItem

        cbcPlanTipo.Font = objFuenteTexto
        txtFrequencia.Font = objFuenteTexto
        dtpFechaInicial.Font = objFuenteTexto
        dtpFechaUltimo.Font = objFuenteTexto
        txtApuntesEnPlan.Font = objFuenteTexto
        cbcApunteTipo.Font = objFuenteTexto
        txtConcepto.Font = objFuenteTexto
        cbcConcepto.Font = objFuenteTexto
        cbcCliente.Font = objFuenteTexto
        cbcProveedor.Font = objFuenteTexto
        cbcEntidadTipo.Font = objFuenteTexto
        cbcEntidadDestino.Font = objFuenteTexto
        txtSaldoApuntes.Font = objFuenteTexto
        txtPorcentaje.Font = objFuenteTexto
        txtFactura.Font = objFuenteTexto
        txtNotas.Font = objFuenteTexto

        cbcPlanTipo.HeightFixed = iTamanoControlAltura
        txtFrequencia.Height = iTamanoControlAltura
        dtpFechaInicial.HeightFixed = iTamanoControlAltura
        dtpFechaUltimo.HeightFixed = iTamanoControlAltura
        txtApuntesEnPlan.Height = iTamanoControlAltura
        cbcApunteTipo.HeightFixed = iTamanoControlAltura
        txtConcepto.Height = iTamanoControlAltura
        cbcCliente.HeightFixed = iTamanoControlAltura
        cbcProveedor.HeightFixed = iTamanoControlAltura
        cbcEntidadTipo.HeightFixed = iTamanoControlAltura
        txtSaldoApuntes.Height = iTamanoControlAltura
        txtPorcentaje.Height = iTamanoControlAltura
        txtFactura.Height = iTamanoControlAltura
        ' The notes box is 8 pixels plus three text lines for larger fonts, or four lines for
        ' smaller ones. For example, a text size of 14 gives 8 + 42 = 50, and a size of 10 gives 8
        ' + 40 = 48, so the box keeps a similar height across font schemas.
        If iTamanoTextoControlAltura > 12 Then
            txtNotas.Height = 8 + iTamanoTextoControlAltura * 3
        Else
            txtNotas.Height = 8 + iTamanoTextoControlAltura * 4
        End If

        cbcPlanTipo.ItemHeight = iTamanoControlItemAltura
        cbcConcepto.ItemHeight = iTamanoControlItemAltura
        cbcApunteTipo.ItemHeight = iTamanoControlItemAltura
        cbcCliente.ItemHeight = iTamanoControlItemAltura
        cbcProveedor.ItemHeight = iTamanoControlItemAltura
        cbcEntidadTipo.ItemHeight = iTamanoControlItemAltura
        cbcEntidadDestino.ItemHeight = iTamanoControlItemAltura
    End Sub


    ''' <summary>
    ''' Inicializa las coordenadas de todos los controles
    ''' </summary>
    Private Sub InicializarControlesPosicion()

        Dim bActivo As Boolean
        Dim iCtrlTop As Integer = -1
        Dim iCtrlLeft As Integer = -1
        Dim iCtrlAltura As Integer = -1
        Dim iCtrlAnchura As Integer = -1
        Dim iCtrlAnchuraIncr As Integer = -1
        Dim iCtrlHeight As Integer
        Dim iCtrlWidth As Integer

        bActivo = False

        ' The value 175 in iCtrlHeight acts as the column width unit for the whole layout. Full
        ' fields are 175 wide, half fields are 175/2 minus half a gap, and a full row is four
        ' columns plus three gaps.
        iCtrlHeight = 175
        iCtrlWidth = -1

        ' The first row sits below the header line, plus one border, plus the title font size,
        ' which leaves room for the title the background painter draws above each control.
        iCtrlTop = MyBase.PantallaBackgroundPaint.CabeceraLineaTope + SchemaFuente.PantallaBorde + SchemaFuente.CamposTitulosFuenteTamano
        iCtrlLeft = SchemaFuente.PantallaBorde
        iCtrlAnchuraIncr = SchemaFuente.PantallaControlesIncrHorz
        ' Vertical step between rows; each row's Top is iCtrlTop plus this step times the row
        ' index, from 0 to 4.
        iCtrlAltura = SchemaFuente.CampoIncrementoVerticalConCabecera
        ' Holds the button height from the schema; it is used only at the end, to reserve space
        ' for the button strip below the notes.
        iCtrlAnchura = SchemaFuente.BotoneHeight

        bActivo = True

        iCtrlWidth = iCtrlAnchuraIncr Mod 2

        ' Row 1 holds plan type, frequency, start date, end date and number of planned entries.
        ' Each Left is the previous field's Left plus its Width plus the gap, so the fields chain
        ' from left to right.
        With cbcPlanTipo
            .Top = iCtrlTop
            ' The left margin is two borders; the form width later adds four borders, so the same
            ' margin appears on the right.
            .Left = iCtrlLeft * 2
            .Width = iCtrlHeight
            .Enabled = True
        End With
        With txtFrequencia
            .Top = iCtrlTop
            .Left = cbcPlanTipo.Left + cbcPlanTipo.Width + iCtrlAnchuraIncr
            ' Half-width field: with a gap of 10 this is 87.5 - 5 = 82.5. Assigning it to the
            ' Integer Width rounds half to even, giving 82.
            .Width = (iCtrlHeight / 2) - (iCtrlAnchuraIncr / 2)
            .Enabled = True
        End With

        With dtpFechaInicial
            .Top = iCtrlTop
            .Left = txtFrequencia.Left + txtFrequencia.Width + iCtrlAnchuraIncr
            .Width = iCtrlHeight
            .Enabled = bActivo
        End With

        With dtpFechaUltimo
            .Top = iCtrlTop
            .Left = dtpFechaInicial.Left + dtpFechaInicial.Width + iCtrlAnchuraIncr
            .Width = iCtrlHeight
            .Enabled = bActivo
        End With
        txtApuntesEnPlan.Top = iCtrlTop
        txtApuntesEnPlan.Left = dtpFechaUltimo.Left + dtpFechaUltimo.Width + iCtrlAnchuraIncr
        txtApuntesEnPlan.Width = (iCtrlHeight / 2) - (iCtrlAnchuraIncr / 2)
        txtApuntesEnPlan.Enabled = bActivo

        ' Row 2 holds apunte type, free-text concept and concept list. txtConcepto spans the
        ' frequency and start-date columns plus a gap, and cbcConcepto spans the end-date and
        ' count columns plus a gap, so row 2 ends where row 1 ends: 175 + 4 gaps + 175 + 82 + 175
        ' + 82 on both rows.
        cbcApunteTipo.Top = iCtrlTop + iCtrlAltura
        cbcApunteTipo.Left = iCtrlLeft * 2
        cbcApunteTipo.Width = iCtrlHeight
        cbcApunteTipo.Enabled = bActivo
        txtConcepto.Top = iCtrlTop + iCtrlAltura
        txtConcepto.Left = cbcApunteTipo.Left + cbcApunteTipo.Width + iCtrlAnchuraIncr
        txtConcepto.Width = dtpFechaInicial.Width + txtFrequencia.Width + iCtrlAnchuraIncr
        txtConcepto.Enabled = bActivo
        cbcConcepto.Top = iCtrlTop + iCtrlAltura
        cbcConcepto.Left = txtConcepto.Left + txtConcepto.Width + iCtrlAnchuraIncr
        cbcConcepto.Width = dtpFechaUltimo.Width + txtApuntesEnPlan.Width + iCtrlAnchuraIncr
        cbcConcepto.Enabled = bActivo

        With cbcCliente
            .Top = iCtrlTop + iCtrlAltura * 2
            .Left = iCtrlLeft * 2
            ' Client and supplier each take half the span. With a gap of 10: (175 + 82 + 175 + 175
            ' + 82 + 30) / 2 = 359.5, which rounds to 360. Two of them plus a gap give 730, the
            ' same as the notes width of 175 * 4 + 30.
            .Width = (cbcPlanTipo.Width + txtFrequencia.Width + dtpFechaInicial.Width + dtpFechaUltimo.Width + txtApuntesEnPlan.Width + (iCtrlAnchuraIncr * 3)) / 2
            .Enabled = bActivo
        End With

        With cbcProveedor
            .Top = iCtrlTop + iCtrlAltura * 2
            .Left = cbcCliente.Left + cbcCliente.Width + iCtrlAnchuraIncr
            .Width = cbcCliente.Width
            .Enabled = bActivo
        End With

        With cbcEntidadTipo
            ' Row 4 holds entity type and destination at full column width, followed by three
            ' equal fields that share about two columns. ((175 * 2) - 10) / 3 = 113.33, which
            ' becomes 113 each.
            .Top = iCtrlTop + iCtrlAltura * 3
            .Left = iCtrlLeft * 2
            .Width = iCtrlHeight
            .Enabled = bActivo
        End With

        With cbcEntidadDestino
            .Top = iCtrlTop + iCtrlAltura * 3
            .Left = cbcEntidadTipo.Left + cbcEntidadTipo.Width + iCtrlAnchuraIncr
            .Width = iCtrlHeight
            .Enabled = bActivo
        End With

        With txtSaldoApuntes
            .Top = iCtrlTop + iCtrlAltura * 3
            .Left = cbcEntidadDestino.Left + cbcEntidadDestino.Width + iCtrlAnchuraIncr
            .Width = ((iCtrlHeight * 2) - iCtrlAnchuraIncr) / 3
            .Enabled = bActivo
        End With

        With txtPorcentaje
            .Top = iCtrlTop + iCtrlAltura * 3
            .Left = txtSaldoApuntes.Left + txtSaldoApuntes.Width + iCtrlAnchuraIncr
            .Width = ((iCtrlHeight * 2) - iCtrlAnchuraIncr) / 3
            .Enabled = bActivo
        End With

        With txtFactura
            .Top = iCtrlTop + iCtrlAltura * 3
            .Left = txtPorcentaje.Left + txtPorcentaje.Width + iCtrlAnchuraIncr
            .Width = ((iCtrlHeight * 2) - iCtrlAnchuraIncr) / 3
            .Enabled = bActivo
        End With
        With txtNotas
            ' Notes sit alone on row 5 and span four columns plus three gaps, the widest line of
            ' the layout.
            .Top = iCtrlTop + iCtrlAltura * 4
            .Left = iCtrlLeft * 2
            .Width = iCtrlHeight * 4 + iCtrlAnchuraIncr * 3
            .Enabled = bActivo
        End With

        ' Width is the row plus two borders on each side. Height is the bottom of the notes, plus
        ' the button height, plus three borders for the space around the buttons.
        Me.Width = iCtrlLeft * 4 + iCtrlHeight * 4 + iCtrlAnchuraIncr * 3
        Me.Height = txtNotas.Top + txtNotas.Height + iCtrlAnchura + (iCtrlLeft * 3)

    End Sub

    ''' <summary>
    ''' Guarda los textos de cada uno de los Controles en el diccionario de Background
    ''' </summary>
    Private Sub InicializarCamposTitulos()
        ' Registers each control's localized title with the background painter. The Boolean
        ' argument matches the required flag given to the validator of the same field in
        ' InicializarValidacion.
        MyBase.PantallaBackgroundPaint.LlevarTextoTitulo(cbcPlanTipo, SoporteDeIdiomas.TomarTexto(58400), True)
        MyBase.PantallaBackgroundPaint.LlevarTextoTitulo(txtFrequencia, SoporteDeIdiomas.TomarTexto(12032), False)
        MyBase.PantallaBackgroundPaint.LlevarTextoTitulo(dtpFechaInicial, SoporteDeIdiomas.TomarTexto(12010), False)
        MyBase.PantallaBackgroundPaint.LlevarTextoTitulo(dtpFechaUltimo, SoporteDeIdiomas.TomarTexto(12011), False)
        MyBase.PantallaBackgroundPaint.LlevarTextoTitulo(txtApuntesEnPlan, SoporteDeIdiomas.TomarTexto(12012), False)
        MyBase.PantallaBackgroundPaint.LlevarTextoTitulo(cbcApunteTipo, SoporteDeIdiomas.TomarTexto(12023), True)
        MyBase.PantallaBackgroundPaint.LlevarTextoTitulo(txtConcepto, SoporteDeIdiomas.TomarTexto(12056), False)
        MyBase.PantallaBackgroundPaint.LlevarTextoTitulo(cbcConcepto, SoporteDeIdiomas.TomarTexto(12057), False)
        ' Client and supplier titles follow the flags computed in InicializarApunteTipo.
        ' ManejarCliente and ManejarProveedor update them later through the two-argument
        ' LlevarTextoTitulo.
        MyBase.PantallaBackgroundPaint.LlevarTextoTitulo(cbcCliente, SoporteDeIdiomas.TomarTexto(12019), Me._bCobroSeleccionado)
        MyBase.PantallaBackgroundPaint.LlevarTextoTitulo(cbcProveedor, SoporteDeIdiomas.TomarTexto(12020), Me._bPagoSeleccionado)
        MyBase.PantallaBackgroundPaint.LlevarTextoTitulo(cbcEntidadTipo, SoporteDeIdiomas.TomarTexto(12049), True)
        MyBase.PantallaBackgroundPaint.LlevarTextoTitulo(cbcEntidadDestino, SoporteDeIdiomas.TomarTexto(12018), True)
        MyBase.PantallaBackgroundPaint.LlevarTextoTitulo(txtSaldoApuntes, SoporteDeIdiomas.TomarTexto(12003), False)
        MyBase.PantallaBackgroundPaint.LlevarTextoTitulo(txtPorcentaje, SoporteDeIdiomas.TomarTexto(58401), False)
        MyBase.PantallaBackgroundPaint.LlevarTextoTitulo(txtFactura, SoporteDeIdiomas.TomarTexto(12027), False)
        MyBase.PantallaBackgroundPaint.LlevarTextoTitulo(txtNotas, SoporteDeIdiomas.TomarTexto(12014), False)

    End Sub

    ''' <summary>
    ''' Imposta los validadores de cada campo de entradas
    ''' </summary>
    Private Sub InicializarValidacion()

        ' The constructor sets ModoPantalla to Buscar before this runs, so the condition holds and
        ' every validator below is registered.
        If Me.ModoPantalla <> IBackgroundSkinBase.enModoPantalla.Mantenimiento Then
            Me.CampoValidacionAgregar(New CampoValidacionComboBoxCheck(Me, MyBase.errProveedor, cbcPlanTipo, 58400, True), True)
            ' Frequency and entry count use numeric validation, which matches the Convert.ToInt32
            ' parsing in Buscar.
            Me.CampoValidacionAgregar(New CampoValidacionTextBox(Me, MyBase.errProveedor, CampoValidacionBase.enValidacionTipo.Numerico, txtFrequencia, 12032, False, 3), True)
            Me.CampoValidacionAgregar(New CampoValidacionComboBoxCalendario(Me, MyBase.errProveedor, dtpFechaInicial, 12010), True)
            Me.CampoValidacionAgregar(New CampoValidacionComboBoxCalendario(Me, MyBase.errProveedor, dtpFechaUltimo, 12011), True)
            Me.CampoValidacionAgregar(New CampoValidacionTextBox(Me, MyBase.errProveedor, CampoValidacionBase.enValidacionTipo.Numerico, txtApuntesEnPlan, 12012, False, 3), True)
            Me.CampoValidacionAgregar(New CampoValidacionComboBoxCheck(Me, MyBase.errProveedor, cbcApunteTipo, 12023, True), True)
            Me.CampoValidacionAgregar(New CampoValidacionTextBox(Me, MyBase.errProveedor, CampoValidacionBase.enValidacionTipo.AlfabeticoNumerico, txtConcepto, 12056, False, 100), True)
            Me.CampoValidacionAgregar(New CampoValidacionComboBoxCheck(Me, MyBase.errProveedor, cbcConcepto, 12057, False), True)
            ' Client and supplier start as required only when Cobro or Pago respectively is
            ' checked. ManejarCliente and ManejarProveedor switch this later through
            ' CampoValidacionEsRequeridoLlevar.
            Me.CampoValidacionAgregar(New CampoValidacionComboBoxCheck(Me, MyBase.errProveedor, cbcCliente, 12019, Me._bCobroSeleccionado), True)
            Me.CampoValidacionAgregar(New CampoValidacionComboBoxCheck(Me, MyBase.errProveedor, cbcProveedor, 12020, Me._bPagoSeleccionado), True)
            Me.CampoValidacionAgregar(New CampoValidacionComboBoxCheck(Me, MyBase.errProveedor, cbcEntidadTipo, 12049, True), True)
            Me.CampoValidacionAgregar(New CampoValidacionComboBoxCheck(Me, MyBase.errProveedor, cbcEntidadDestino, 12018, True), True)
            Me.CampoValidacionAgregar(New CampoValidacionTextBox(Me, MyBase.errProveedor, CampoValidacionBase.enValidacionTipo.Float, txtSaldoApuntes, 12003, False, 30), True)
            ' The percentage uses a signed double type, unlike the amount, which uses Float. Both
            ' are read back in Buscar with GetStringAsDouble.
            Me.CampoValidacionAgregar(New CampoValidacionTextBox(Me, MyBase.errProveedor, CampoValidacionBase.enValidacionTipo.DoubleConSigno, txtPorcentaje, 58401, False, 30), True)
            Me.CampoValidacionAgregar(New CampoValidacionTextBox(Me, MyBase.errProveedor, CampoValidacionBase.enValidacionTipo.AlfabeticoNumerico, txtFactura, 12027, False, 30), True)
            Me.CampoValidacionAgregar(New CampoValidacionTextBoxMultiline(Me, MyBase.errProveedor, CampoValidacionBase.enValidacionTipo.AlfabeticoNumerico, txtNotas, 12014, False, 249), True)
        End If

    End Sub


    ''' <summary>
    ''' Inicializar los eventos de todos los controles
    ''' </summary>
    Private Sub InicializarEventosDePantalla()
        ' Handlers are attached before InicializarControles fills the combos and sets dates. Each
        ' handler returns early while EsInitializado is False, so changes made during construction
        ' do not trigger reloads or cross-field adjustments.
        AddHandler dtpFechaInicial.OnFechaCambiar, AddressOf _dtpFechaInicialOnFechaCambiar
        AddHandler dtpFechaUltimo.OnFechaCambiar, AddressOf _dtpFechaUltimoOnFechaCambiar
        AddHandler cbcPlanTipo.OnItemCheck, AddressOf _cbcTipoDePlanOnItemCheck
        AddHandler cbcApunteTipo.OnItemCheck, AddressOf _cbcTipoDeApunteOnItemCheck
        AddHandler cbcEntidadTipo.OnItemCheck, AddressOf _cbcEntidadTipoOnItemCheck
        AddHandler txtConcepto.OnTextChanged, AddressOf _txtConceptoOnTextChanged
    End Sub

    ''' <summary>
    ''' Iinicializar el contenido de todos los combos y controles usados en la pantalla
    ''' </summary>
    Private Sub InicializarControles()

        ' Plan types go first; their fill sets txtFrequencia.Enabled, overriding the True set
        ' during layout.
        InicializarPlanFrecuenciaTipo()

        InicializarCalendarios()

        ' Must run before InicializarConceptoLista, which reads cbcApunteTipo.CheckedItems, and
        ' before the client and supplier fills, which read the Cobro and Pago flags set here.
        InicializarApunteTipo()

        InicializarConceptoLista()

        InicializarClientes()

        InicializarProveedores()

        InicializarEntidadTipo()

        ' Runs after InicializarEntidadTipo because LlevarEntidadesDestino queries one entity list
        ' per checked entity type.
        InicializarEntidadDestino()

        ' Text fields come last, from the same dictionary; they do not depend on any combo.
        InicializarVarias()
    End Sub

    ''' <summary>
    ''' Sets up the concept combo's empty text, visible row count and "all" entry once.
    ''' LlevarConcepto then fills it using the saved Conceptos criterion.
    ''' </summary>
    Private Sub InicializarConceptoLista()
        cbcConcepto.NingunItemSeleccionadoText = "(" & SoporteDeIdiomas.TomarTexto(17002) & ")"
        cbcConcepto.NroItemsMostrar = 8
        cbcConcepto.ItemTodosMostrar = True
        cbcConcepto.ItemTodosTexto = "[" & SoporteDeIdiomas.TomarTexto(17000) & "]"
        LlevarConcepto(False, True)

    End Sub

    ''' <summary>
    ''' Inicializar varias cadenas de caracteres
    ''' </summary>
    Private Sub InicializarVarias()
        ' Each text box takes its value when the key exists and is empty otherwise. The values are
        ' the ones Buscar stored, so integers and strings convert back directly.
        If _dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaPlanificacion.Concepto) = True Then
            txtConcepto.Text = CType(_dicCriterioBusqueda.Item(enDBCriterioBusquedaPlanificacion.Concepto), String)
        Else
            txtConcepto.Text = String.Empty
        End If
        If _dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaPlanificacion.NroApuntesPlanificados) = True Then
            txtApuntesEnPlan.Text = CStr(_dicCriterioBusqueda.Item(enDBCriterioBusquedaPlanificacion.NroApuntesPlanificados))
        Else
            txtApuntesEnPlan.Text = String.Empty
        End If
        If _dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaPlanificacion.FrequencyRange) = True Then
            txtFrequencia.Text = CStr(_dicCriterioBusqueda.Item(enDBCriterioBusquedaPlanificacion.FrequencyRange))
        Else
            txtFrequencia.Text = String.Empty
        End If
        If _dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaPlanificacion.FacturaReferencia) = True Then
            txtFactura.Text = CStr(_dicCriterioBusqueda.Item(enDBCriterioBusquedaPlanificacion.FacturaReferencia))
        Else
            txtFactura.Text = String.Empty
        End If
        If _dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaPlanificacion.SaldoApuntesPorPlanificar) = True Then
            ' Buscar stores the amount as a Double from GetStringAsDouble; GetDoubleAsString turns
            ' it back into display text in the same number format.
            txtSaldoApuntes.Text = PresentacionNumeros.GetDoubleAsString(CType(_dicCriterioBusqueda.Item(enDBCriterioBusquedaPlanificacion.SaldoApuntesPorPlanificar), Double), False)
        Else
            txtSaldoApuntes.Text = String.Empty
        End If

        If _dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaPlanificacion.PorcentajeApunte) = True Then
            txtPorcentaje.Text = PresentacionNumeros.GetDoubleAsString(CType(_dicCriterioBusqueda.Item(enDBCriterioBusquedaPlanificacion.PorcentajeApunte), Double), False)
        Else
            txtPorcentaje.Text = String.Empty
        End If

        If _dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaPlanificacion.NotasPlanificacion) = True Then
            txtNotas.Text = CStr(_dicCriterioBusqueda.Item(enDBCriterioBusquedaPlanificacion.NotasPlanificacion))
        Else
            txtNotas.Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Inicializar los calendarios
    ''' </summary>
    Private Sub InicializarCalendarios()

        ' Start and end dates come from the dictionary when present. Otherwise the start defaults
        ' to the company's first possible period day and the end to its last possible period day,
        ' both passed through ObtenerPrimerDelDia.
        Dim dtFechaPrimerPeriodoPosiblePrimerDia As Date = New Date
        Dim dtFechaPrimerPeriodoPosibleUltimoDia As Date = New Date

        If _dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaPlanificacion.FechaInicio) = True Then
            dtFechaPrimerPeriodoPosiblePrimerDia = CType(_dicCriterioBusqueda.Item(enDBCriterioBusquedaPlanificacion.FechaInicio), Date)
        Else
            dtFechaPrimerPeriodoPosiblePrimerDia = CalendarioInfo.ObtenerPrimerDelDia(SistemaPreferencias.EmpresaSeleccionada.FechaPrimerPeriodoPosiblePrimerDia)
        End If

        If _dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaPlanificacion.FechaFinal) = True Then
            dtFechaPrimerPeriodoPosibleUltimoDia = CType(_dicCriterioBusqueda.Item(enDBCriterioBusquedaPlanificacion.FechaFinal), Date)
        Else
            dtFechaPrimerPeriodoPosibleUltimoDia = CalendarioInfo.ObtenerPrimerDelDia(SistemaPreferencias.EmpresaSeleccionada.FechaUltimoPeriodoPosibleUltimoDia)
        End If

        ' Both pickers receive the same company-wide bounds as their second and third arguments;
        ' only the initial day differs.
        Me.dtpFechaInicial.Initialize(dtFechaPrimerPeriodoPosiblePrimerDia, CalendarioInfo.ObtenerPrimerDelDia(SistemaPreferencias.EmpresaSeleccionada.FechaPrimerPeriodoPosiblePrimerDia), SistemaPreferencias.EmpresaSeleccionada.FechaUltimoPeriodoPosibleUltimoDia)
        Me.dtpFechaUltimo.Initialize(dtFechaPrimerPeriodoPosibleUltimoDia, CalendarioInfo.ObtenerPrimerDelDia(SistemaPreferencias.EmpresaSeleccionada.FechaPrimerPeriodoPosiblePrimerDia), SistemaPreferencias.EmpresaSeleccionada.FechaUltimoPeriodoPosibleUltimoDia)

    End Sub

    ''' <summary>
    ''' Inicializar el combo que muestra el Plan Frecuencia Tipo
    ''' </summary>
    Private Sub InicializarPlanFrecuenciaTipo()
        ' Shares a selection rule with the other list fills. If the key is absent, every item is
        ' checked. If the saved list contains -1, every item is checked. Otherwise an item is
        ' checked only when its id is in the list; for example, a saved list of 3 and 5 checks ids
        ' 3 and 5 only.
        Dim objPlanFrecuenciaTipoCollection As PlanFrecuenciaTipoCollection = Nothing
        Dim objPlanFrecuenciaTipoEntity As PlanFrecuenciaTipoEntity = Nothing
        Dim bSeleccionado As Boolean = False

        cbcPlanTipo.NingunItemSeleccionadoText = "(" & SoporteDeIdiomas.TomarTexto(17002) & ")"
        cbcPlanTipo.NroItemsMostrar = 8
        ' BeginUpdate and EndUpdate bracket the clear and fill so the combo is rebuilt in one
        ' pass.
        cbcPlanTipo.BeginUpdate()
        cbcPlanTipo.Clear()
        cbcPlanTipo.ItemTodosMostrar = True
        cbcPlanTipo.ItemTodosTexto = "[" & SoporteDeIdiomas.TomarTexto(17000) & "]"

        objPlanFrecuenciaTipoCollection = SoportePlanificaciones.ObtenerPlanFrecuenciaTipo()

        For Each objPlanFrecuenciaTipoEntity In objPlanFrecuenciaTipoCollection

            If _dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaPlanificacion.PlanFrecuenciaTipos) = True Then

                If CType(_dicCriterioBusqueda.Item(enDBCriterioBusquedaPlanificacion.PlanFrecuenciaTipos), List(Of Integer)).Contains(-1) = True Then
                    bSeleccionado = True
                Else
                    bSeleccionado = CType(_dicCriterioBusqueda.Item(enDBCriterioBusquedaPlanificacion.PlanFrecuenciaTipos), List(Of Integer)).Contains(objPlanFrecuenciaTipoEntity.IdplanFrecuenciaTipo)
                End If
            Else
                bSeleccionado = True
            End If

            ' Only the CadaDias plan type affects another control: the frequency box is enabled
            ' exactly when that type starts checked, matching what _cbcTipoDePlanOnItemCheck does
            ' later.
            Select Case CType(objPlanFrecuenciaTipoEntity.IdplanFrecuenciaTipo, enDBPlanFrecuenciaTipo)
                Case enDBPlanFrecuenciaTipo.CadaDias
                    txtFrequencia.Enabled = bSeleccionado
            End Select
            Me.cbcPlanTipo.AgregarItem(-1, objPlanFrecuenciaTipoEntity.NombrePlanFrecuenciaTipo, objPlanFrecuenciaTipoEntity.IdplanFrecuenciaTipo, bSeleccionado, objPlanFrecuenciaTipoEntity)
        Next

        cbcPlanTipo.EndUpdate()

    End Sub
    ''' <summary>
    ''' Inicializar en el combo los apunteTipos
    ''' </summary>
    ''' <remarks>
    ''' Solo para Pago(1) y Cobro(2)
    ''' </remarks>
    Private Sub InicializarApunteTipo()
        ' Offers only apunte type ids 1 and 2, applying the same selection rule as the other
        ' fills. The code maps id 2 to _bCobroSeleccionado and id 1 to _bPagoSeleccionado. For
        ' example, a saved list containing only 1 sets Pago True and Cobro False, so the client
        ' combo starts disabled and optional.
        Dim objApunteTipoCollection As ApunteTipoCollection = Nothing
        Dim objApunteTipoEntity As ApunteTipoEntity = Nothing
        Dim bSeleccionado As Boolean = False

        cbcApunteTipo.NingunItemSeleccionadoText = "(" & SoporteDeIdiomas.TomarTexto(17002) & ")"
        cbcApunteTipo.NroItemsMostrar = 8
        cbcApunteTipo.BeginUpdate()
        cbcApunteTipo.Clear()
        cbcApunteTipo.ItemTodosMostrar = True
        cbcApunteTipo.ItemTodosTexto = "[" & SoporteDeIdiomas.TomarTexto(17000) & "]"

        objApunteTipoCollection = SoporteApunte.ObtenerApunteTipos()

        For Each objApunteTipoEntity In objApunteTipoCollection

            If (objApunteTipoEntity.IdapunteTipo = 1 Or objApunteTipoEntity.IdapunteTipo = 2) Then
                If _dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaPlanificacion.ApunteTipos) = True Then
                    If CType(_dicCriterioBusqueda.Item(enDBCriterioBusquedaPlanificacion.ApunteTipos), List(Of Integer)).Contains(-1) = True Then
                        bSeleccionado = True
                    Else
                        bSeleccionado = CType(_dicCriterioBusqueda.Item(enDBCriterioBusquedaPlanificacion.ApunteTipos), List(Of Integer)).Contains(objApunteTipoEntity.IdapunteTipo)
                    End If
                Else
                    bSeleccionado = True
                End If
                'Revisamos si es cobro o pago
                Select Case CType(objApunteTipoEntity.IdapunteTipo, Integer)
                    Case 2
                        Me._bCobroSeleccionado = bSeleccionado
                    Case 1
                        Me._bPagoSeleccionado = bSeleccionado
                End Select
                ' The item text is looked up in the language table by the type's
                ' IdidiomaApunteTipo, and the entity is attached as the item's tag.
                cbcApunteTipo.AgregarItem(objApunteTipoEntity.IdidiomaApunteTipo, SoporteDeIdiomas.TomarTexto(objApunteTipoEntity.IdidiomaApunteTipo), objApunteTipoEntity.IdapunteTipo, bSeleccionado, objApunteTipoEntity)
            End If

        Next

        cbcApunteTipo.EndUpdate()

    End Sub

    ''' <summary>
    ''' Inicializar en el combo los EntidadTipos
    ''' </summary>
    Private Sub InicializarEntidadTipo()
        Dim objEntidadTipoCollection As EntidadTipoCollection = Nothing
        Dim objEntidadTipoEntity As EntidadTipoEntity = Nothing
        Dim bSeleccionado As Boolean = False

        cbcEntidadTipo.NingunItemSeleccionadoText = "(" & SoporteDeIdiomas.TomarTexto(17002) & ")"
        cbcEntidadTipo.NroItemsMostrar = 8
        cbcEntidadTipo.BeginUpdate()
        cbcEntidadTipo.Clear()
        cbcEntidadTipo.ItemTodosMostrar = True
        cbcEntidadTipo.ItemTodosTexto = "[" & SoporteDeIdiomas.TomarTexto(17000) & "]"

        ' Loads every entity type from SoporteEntidadTipo and applies the usual rule: key absent
        ' or -1 present checks all, otherwise only the listed ids.
        objEntidadTipoCollection = SoporteEntidadTipo.ObtenerEntidadTipo()

        For Each objEntidadTipoEntity In objEntidadTipoCollection
            If _dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaPlanificacion.EntidadTipos) = True Then

                If CType(_dicCriterioBusqueda.Item(enDBCriterioBusquedaPlanificacion.EntidadTipos), List(Of Integer)).Contains(-1) = True Then
                    bSeleccionado = True
                Else
                    bSeleccionado = CType(_dicCriterioBusqueda.Item(enDBCriterioBusquedaPlanificacion.EntidadTipos), List(Of Integer)).Contains(objEntidadTipoEntity.IdentidadTipo)
                End If
            Else
                bSeleccionado = True
            End If

            cbcEntidadTipo.AgregarItem(objEntidadTipoEntity.IdidiomaEntidadTipo, SoporteDeIdiomas.TomarTexto(objEntidadTipoEntity.IdidiomaEntidadTipo), objEntidadTipoEntity.IdentidadTipo, bSeleccionado, objEntidadTipoEntity)
        Next

        cbcEntidadTipo.EndUpdate()

    End Sub

    ''' <summary>
    ''' Inicializar en el combo los EntidadDestinos
    ''' </summary>
    Private Sub InicializarEntidadDestino()

        cbcEntidadDestino.NingunItemSeleccionadoText = "(" & SoporteDeIdiomas.TomarTexto(17002) & ")"
        cbcEntidadDestino.NroItemsMostrar = 8
        cbcEntidadDestino.ItemTodosMostrar = True
        cbcEntidadDestino.ItemTodosTexto = "[" & SoporteDeIdiomas.TomarTexto(17000) & "]"
        ' bInicializarSeleccionada True makes destinations take their checks from the saved
        ' EntidadDestinos criterion instead of from the current combo.
        LlevarEntidadesDestino(False, True)

    End Sub

    ''' <summary>
    ''' Inicializar en el combo los Clientes
    ''' </summary>
    Private Sub InicializarClientes()
        Dim objClienteCollection As ClienteCollection = Nothing
        Dim objClienteEntity As ClienteEntity = Nothing
        Dim bSeleccionado As Boolean = False

        cbcCliente.NingunItemSeleccionadoText = "(" & SoporteDeIdiomas.TomarTexto(17002) & ")"
        cbcCliente.NroItemsMostrar = 8
        cbcCliente.BeginUpdate()
        cbcCliente.Clear()
        cbcCliente.ItemTodosMostrar = True
        cbcCliente.ItemTodosTexto = "[" & SoporteDeIdiomas.TomarTexto(17000) & "]"

        ' Clients are loaded for the selected company only.
        objClienteCollection = SoporteClientes.ObtenerClientes(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, False)

        'Para cliente no determinado
        If _dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaPlanificacion.Cliente) = True Then

            If CType(_dicCriterioBusqueda.Item(enDBCriterioBusquedaPlanificacion.Cliente), List(Of Integer)).Contains(-1) = True Then
                bSeleccionado = True
            Else
                bSeleccionado = CType(_dicCriterioBusqueda.Item(enDBCriterioBusquedaPlanificacion.Cliente), List(Of Integer)).Contains(-99)
            End If
        Else
            bSeleccionado = True
        End If
        ' The first item has value -99 and no entity. It is checked when the Cliente key is
        ' absent, or when the saved list holds -1 or -99, so a saved criterion can include or
        ' exclude it independently of real clients.
        cbcCliente.AgregarItem(-1, "[" & SoporteDeIdiomas.TomarTexto(36600) & "]", -99, bSeleccionado, Nothing)

        For Each objClienteEntity In objClienteCollection

            If _dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaPlanificacion.Cliente) = True Then

                If CType(_dicCriterioBusqueda.Item(enDBCriterioBusquedaPlanificacion.Cliente), List(Of Integer)).Contains(-1) = True Then
                    bSeleccionado = True
                Else
                    bSeleccionado = CType(_dicCriterioBusqueda.Item(enDBCriterioBusquedaPlanificacion.Cliente), List(Of Integer)).Contains(objClienteEntity.Idcliente)
                End If
            Else
                bSeleccionado = True
            End If

            ' Real clients use their Idcliente as the item value, which is what
            ' CheckedItemsComoIdList returns in Buscar.
            cbcCliente.AgregarItem(-1, objClienteEntity.NombreCliente, objClienteEntity.Idcliente, bSeleccionado, objClienteEntity)
        Next

        cbcCliente.EndUpdate()

        ' With Cobro unchecked, the combo is disabled and shows a fixed bracketed text instead of
        ' a summary of its checks; its items keep the checks loaded above.
        cbcCliente.Enabled = Me._bCobroSeleccionado
        cbcCliente.MostrarTextoDinamicamente = Me._bCobroSeleccionado
        If Me._bCobroSeleccionado = False Then
            cbcCliente.Text = "[" & SoporteDeIdiomas.TomarTexto(10039) & "]"
        End If

    End Sub

    ''' <summary>
    ''' Inicializar en el combo los Proveedores
    ''' </summary>
    Private Sub InicializarProveedores()
        Dim objProveedorCollection As ProveedorCollection = Nothing
        Dim objProveedorEntity As ProveedorEntity = Nothing
        Dim bSeleccionado As Boolean = False

        cbcProveedor.NingunItemSeleccionadoText = "(" & SoporteDeIdiomas.TomarTexto(17002) & ")"
        cbcProveedor.NroItemsMostrar = 8
        cbcProveedor.BeginUpdate()
        cbcProveedor.Clear()
        cbcProveedor.ItemTodosMostrar = True
        cbcProveedor.ItemTodosTexto = "[" & SoporteDeIdiomas.TomarTexto(17000) & "]"

        ' Same construction as the client list: a -99 pseudo item first, then the company's
        ' suppliers, with the same selection rule against the Proveedor key.
        objProveedorCollection = SoporteProveedores.ObtenerProveedores(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, False)

        'Para proveedor no determinado
        If _dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaPlanificacion.Proveedor) = True Then

            If CType(_dicCriterioBusqueda.Item(enDBCriterioBusquedaPlanificacion.Proveedor), List(Of Integer)).Contains(-1) = True Then
                bSeleccionado = True
            Else
                bSeleccionado = CType(_dicCriterioBusqueda.Item(enDBCriterioBusquedaPlanificacion.Proveedor), List(Of Integer)).Contains(-99)
            End If
        Else
            bSeleccionado = True
        End If
        cbcProveedor.AgregarItem(-1, "[" & SoporteDeIdiomas.TomarTexto(62600) & "]", -99, bSeleccionado, Nothing)

        For Each objProveedorEntity In objProveedorCollection

            If _dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaPlanificacion.Proveedor) = True Then

                If CType(_dicCriterioBusqueda.Item(enDBCriterioBusquedaPlanificacion.Proveedor), List(Of Integer)).Contains(-1) = True Then
                    bSeleccionado = True
                Else
                    bSeleccionado = CType(_dicCriterioBusqueda.Item(enDBCriterioBusquedaPlanificacion.Proveedor), List(Of Integer)).Contains(objProveedorEntity.Idproveedor)
                End If
            Else
                bSeleccionado = True
            End If

            cbcProveedor.AgregarItem(-1, objProveedorEntity.NombreProveedor, objProveedorEntity.Idproveedor, bSeleccionado, objProveedorEntity)
        Next

        cbcProveedor.EndUpdate()

        ' With Pago unchecked, the supplier combo is disabled and shows fixed bracketed text, the
        ' same way the client combo is handled for Cobro.
        cbcProveedor.Enabled = Me._bPagoSeleccionado
        cbcProveedor.MostrarTextoDinamicamente = Me._bPagoSeleccionado
        If Me._bPagoSeleccionado = False Then
            cbcProveedor.Text = "[" & SoporteDeIdiomas.TomarTexto(10038) & "]"
        End If

    End Sub



#End Region

#Region "Eventos de la Pantalla"
    ''' <summary>
    ''' Reacts only to the CadaDias item. Unchecking it disables the frequency box and clears that
    ''' box's validation error, so a leftover error on a now-unused field does not stay visible.
    ''' Invalidate repaints the titles and error marks drawn by the form.
    ''' </summary>
    Private Sub _cbcTipoDePlanOnItemCheck(ByVal sender As MimeNix.GTComboBoxCheck, ByVal item As RalvoNia.SimpleItemCheckList)
        If EsInitializado = True Then
            If item.ItemID = CInt(enDBPlanFrecuenciaTipo.CadaDias) Then
                Me.txtFrequencia.Enabled = item.ItemChecked
                If item.ItemChecked = False Then
                    CampoValidacionSetError(txtFrequencia, String.Empty)
                End If
                Me.Invalidate()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the start date no later than the end date by moving the end date. For example, if the
    ''' end is the 10th and the start is set to the 15th, the end becomes the 15th. If that
    ''' assignment raises the other handler, both dates are already equal, so it changes nothing.
    ''' </summary>
    Private Sub _dtpFechaInicialOnFechaCambiar(ByVal sender As MimeNix.GTComboBoxCalendario, ByVal dtFechaNuevo As Date)
        If EsInitializado = True Then
            If dtpFechaUltimo.DiaSelecionado < dtpFechaInicial.DiaSelecionado Then
                dtpFechaUltimo.DiaSelecionado = dtpFechaInicial.DiaSelecionado
            End If
        End If
    End Sub
    ''' <summary>
    ''' Mirror of the start handler: an end date set before the start date pulls the start date back
    ''' to it.
    ''' </summary>
    Private Sub _dtpFechaUltimoOnFechaCambiar(ByVal sender As MimeNix.GTComboBoxCalendario, ByVal dtFechaNuevo As Date)
        If EsInitializado = True Then
            If dtpFechaInicial.DiaSelecionado > dtpFechaUltimo.DiaSelecionado Then
                dtpFechaInicial.DiaSelecionado = dtpFechaUltimo.DiaSelecionado
            End If
        End If
    End Sub

    ''' <summary>
    ''' Recomputes both flags from every currently checked item instead of from the toggled item
    ''' alone, so the result is the same whether a single type or the "all" entry was toggled. For
    ''' example, leaving only id 2 checked gives Cobro True and Pago False.
    ''' </summary>
    Private Sub _cbcTipoDeApunteOnItemCheck(ByVal sender As MimeNix.GTComboBoxCheck, ByVal item As RalvoNia.SimpleItemCheckList)
        If EsInitializado = True Then

            Dim objSimpleItemCheckList As SimpleItemCheckList

            Me._bCobroSeleccionado = False
            Me._bPagoSeleccionado = False
            For Each objSimpleItemCheckList In cbcApunteTipo.CheckedItems
                Select Case CType(objSimpleItemCheckList.ItemID, Integer)
                    Case 2
                        Me._bCobroSeleccionado = True
                    Case 1
                        Me._bPagoSeleccionado = True
                End Select
            Next
            'Para Cobro y Pago
            ManejarApunteTipo()
            Me.Invalidate()
        End If
    End Sub
    ''' <summary>
    ''' A change of entity types reloads the destinations, keeping checked any previously checked
    ''' destination that is still returned.
    ''' </summary>
    Private Sub _cbcEntidadTipoOnItemCheck(ByVal sender As MimeNix.GTComboBoxCheck, ByVal item As RalvoNia.SimpleItemCheckList)
        If EsInitializado = True Then
            ManejarEntidadTipo()
            Me.Invalidate()
        End If
    End Sub
    ''' <summary>
    ''' Typing a free-text concept can satisfy the cross-field rule in Validar, so the error that
    ''' rule places on cbcConcepto is cleared as soon as the text changes.
    ''' </summary>
    Private Sub _txtConceptoOnTextChanged(ByVal sender As MimeNix.GTTextBox)
        If EsInitializado = True Then
            CampoValidacionSetError(cbcConcepto, String.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Manejar La Visibilidad de los PagoTipos
    ''' </summary>
    Private Sub ManejarApunteTipo()
        ' Concepts depend on the checked apunte types, so the list is reloaded first, keeping
        ' existing checks where possible; the client and supplier combos then follow the
        ' recomputed flags.
        LlevarConcepto(True)

        ManejarCliente()

        ManejarProveedor()

    End Sub

    ''' <summary>
    ''' Establecer la usabilidad del cliente segun lo que tenga Cobro
    ''' </summary>
    Private Sub ManejarCliente()
        ' Applies _bCobroSeleccionado consistently to the combo's enabled state, its required
        ' flag, its title marking and its error state. The error is cleared so a requirement error
        ' does not remain after the field becomes optional.
        cbcCliente.Enabled = Me._bCobroSeleccionado
        cbcCliente.MostrarTextoDinamicamente = Me._bCobroSeleccionado
        CampoValidacionEsRequeridoLlevar(cbcCliente, Me._bCobroSeleccionado)
        PantallaBackgroundPaint.LlevarTextoTitulo(Me.cbcCliente, Me._bCobroSeleccionado)
        CampoValidacionLimpiarError(cbcCliente)

        If Me._bCobroSeleccionado = False Then
            cbcCliente.Text = "[" & SoporteDeIdiomas.TomarTexto(10039) & "]"
        End If

    End Sub

    ''' <summary>
    ''' Establecer la usabilidad del proveedor segun lo que tenga Pago
    ''' </summary>
    Private Sub ManejarProveedor()
        ' Same steps as ManejarCliente, driven by _bPagoSeleccionado for the supplier combo.
        cbcProveedor.Enabled = Me._bPagoSeleccionado
        cbcProveedor.MostrarTextoDinamicamente = Me._bPagoSeleccionado
        CampoValidacionEsRequeridoLlevar(cbcProveedor, Me._bPagoSeleccionado)
        PantallaBackgroundPaint.LlevarTextoTitulo(Me.cbcProveedor, Me._bPagoSeleccionado)
        CampoValidacionLimpiarError(cbcProveedor)

        If Me._bPagoSeleccionado = False Then
            cbcProveedor.Text = "[" & SoporteDeIdiomas.TomarTexto(10038) & "]"
        End If

    End Sub


    ''' <summary>
    ''' Cargar un nuevo conjunto de conceptos relacionados con la empresa actual
    ''' </summary>
    Private Sub LlevarConcepto(ByVal bMantenerSeleccionados As Boolean, Optional ByVal bInicializarSeleccionada As Boolean = False)
        ' Rebuilds the concept list for the checked apunte types, choosing each item's check in
        ' one of three ways. During construction it follows the saved Conceptos criterion. With
        ' bMantenerSeleccionados it restores the ids that were checked before the reload.
        ' Otherwise every concept is checked. With no apunte type checked, the combo is emptied
        ' and disabled.
        Dim objConceptoColeccion As ConceptoCollection = Nothing
        Dim objConceptoEntity As ConceptoEntity
        Dim bSeleccionado As Boolean = False
        Dim iConceptoSelect As List(Of Integer) = Nothing
        Dim strConceptoNombre As String = String.Empty

        ' The checked ids must be captured before Clear removes the items they come from.
        If bMantenerSeleccionados = True Then
            iConceptoSelect = New List(Of Integer)
            iConceptoSelect.AddRange(cbcConcepto.CheckedItemsComoIdList)
        End If


        cbcConcepto.BeginUpdate()
        cbcConcepto.Clear()

        ' With no apunte type checked, no concepts are queried; the combo loses its "all" entry,
        ' shows a bracketed placeholder, and becomes optional once initialization is done.
        If cbcApunteTipo.CheckedItems.Count > 0 Then
            cbcConcepto.ItemTodosMostrar = True
            ' One query covers all checked apunte type ids together, for the selected company.
            objConceptoColeccion = SoporteConceptos.ObtenerConceptos(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, cbcApunteTipo.CheckedItemsComoIdList, True)

            For Each objConceptoEntity In objConceptoColeccion
                If bInicializarSeleccionada = True Then

                    If _dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaPlanificacion.Conceptos) = True Then
                        ' A Nothing value is what Buscar writes when all concepts were selected
                        ' and no free text was typed, so it checks every concept.
                        If _dicCriterioBusqueda.Item(enDBCriterioBusquedaPlanificacion.Conceptos) IsNot Nothing Then
                            ' Saved concepts are matched by name, not by id, using the upper-case
                            ' "GROUP: NAME" key that Buscar builds. For example, group "a" with
                            ' concept "b" gives "A: B".
                            bSeleccionado = CType(_dicCriterioBusqueda.Item(enDBCriterioBusquedaPlanificacion.Conceptos), List(Of String)).Contains(objConceptoEntity.ConceptoGrupo.NombreConceptoGrupo.ToUpper & ": " & objConceptoEntity.NombreConcepto.ToUpper)
                        Else
                            bSeleccionado = True
                        End If
                    Else
                        bSeleccionado = True
                    End If
                ElseIf bMantenerSeleccionados = True Then
                    bSeleccionado = iConceptoSelect.Contains(objConceptoEntity.Idconcepto)
                Else
                    bSeleccionado = True
                End If
                ' Inactive concepts are still listed, but their names are wrapped in brackets so
                ' they stand out.
                If objConceptoEntity.EsActivoConcepto = True Then
                    strConceptoNombre = objConceptoEntity.NombreConcepto
                Else
                    strConceptoNombre = "[" & objConceptoEntity.NombreConcepto & "]"
                End If
                Me.cbcConcepto.AgregarItem(New SimpleItemCheckList(-1, strConceptoNombre, objConceptoEntity.Idconcepto, bSeleccionado, objConceptoEntity))
            Next

            cbcConcepto.EndUpdate()
            cbcConcepto.MostrarTextoDinamicamente = True
            cbcConcepto.Enabled = True
            ' Titles and required flags are updated only after construction. During the
            ' constructor, InicializarCamposTitulos and InicializarValidacion run later and set
            ' them from scratch.
            If EsInitializado = True Then
                PantallaBackgroundPaint.LlevarTextoTitulo(Me.cbcConcepto, True)
                CampoValidacionEsRequeridoLlevar(cbcConcepto, True)
            End If

        Else
            cbcConcepto.ItemTodosMostrar = False
            cbcConcepto.EndUpdate()
            cbcConcepto.MostrarTextoDinamicamente = False
            cbcConcepto.Text = "[" & SoporteDeIdiomas.TomarTexto(10025) & "]"
            cbcConcepto.Enabled = False
            If EsInitializado = True Then
                PantallaBackgroundPaint.LlevarTextoTitulo(Me.cbcConcepto, False)
                CampoValidacionEsRequeridoLlevar(cbcConcepto, False)
            End If
        End If

        ' Any error left from the previous list no longer applies to the rebuilt one.
        If EsInitializado = True Then
            CampoValidacionLimpiarError(cbcConcepto)
        End If

    End Sub

    Private Sub ManejarEntidadTipo()
        LlevarEntidadesDestino(True)
    End Sub

    ''' <summary>
    ''' Cargar una nueva lista de entidades destinos
    ''' </summary>
    Private Sub LlevarEntidadesDestino(ByVal bMantenerSeleccionados As Boolean, Optional ByVal bInicializarSeleccionada As Boolean = False)
        ' Rebuilds the destination list with one entity query per checked entity type, appending
        ' the results in the order of the checked types. It uses the same three selection modes as
        ' LlevarConcepto, but matches saved criteria by Identidad, with -1 meaning all.
        Dim objEntidadColeccion As EntidadCollection = Nothing
        Dim objEntidadEntity As EntidadEntity
        Dim objSimpleItemCheckList As SimpleItemCheckList
        Dim bSeleccionado As Boolean = False
        Dim iEntidadDestinoSelect As List(Of Integer) = Nothing
        Dim strEntidadDestinosNombre As String = String.Empty

        ' Previously checked ids are saved before Clear so they can be re-applied to the entities
        ' returned by the new queries.
        If bMantenerSeleccionados = True Then
            iEntidadDestinoSelect = New List(Of Integer)
            iEntidadDestinoSelect.AddRange(cbcEntidadDestino.CheckedItemsComoIdList)
        End If

        cbcEntidadDestino.BeginUpdate()
        cbcEntidadDestino.Clear()

        If cbcEntidadTipo.CheckedItems.Count > 0 Then
            cbcEntidadDestino.ItemTodosMostrar = True
            For Each objSimpleItemCheckList In cbcEntidadTipo.CheckedItems
                ' The item value of each entity type is cast to enDBEntidadTipo, so entity type
                ' ids must correspond to that enumeration.
                objEntidadColeccion = SoporteEntidades.ObtenerEntidades(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, CType(objSimpleItemCheckList.ItemID, enDBEntidadTipo), True, True)

                For Each objEntidadEntity In objEntidadColeccion
                    If bInicializarSeleccionada = True Then

                        If _dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaPlanificacion.EntidadDestinos) = True Then

                            If CType(_dicCriterioBusqueda.Item(enDBCriterioBusquedaPlanificacion.EntidadDestinos), List(Of Integer)).Contains(-1) = True Then
                                bSeleccionado = True
                            Else
                                bSeleccionado = CType(_dicCriterioBusqueda.Item(enDBCriterioBusquedaPlanificacion.EntidadDestinos), List(Of Integer)).Contains(objEntidadEntity.Identidad)
                            End If
                        Else
                            bSeleccionado = True
                        End If
                    ElseIf bMantenerSeleccionados = True Then
                        bSeleccionado = iEntidadDestinoSelect.Contains(objEntidadEntity.Identidad)
                    Else
                        bSeleccionado = True
                    End If
                    ' Inactive entities stay selectable but are shown in brackets.
                    If objEntidadEntity.EsActivoEntidad = True Then
                        strEntidadDestinosNombre = objEntidadEntity.NombreEntidad
                    Else
                        strEntidadDestinosNombre = "[" & objEntidadEntity.NombreEntidad & "]"
                    End If
                    ' Unlike concept items, destination items carry no entity tag; Buscar reads
                    ' only their ids through CheckedItemsComoIdList.
                    Me.cbcEntidadDestino.AgregarItem(New SimpleItemCheckList(-1, strEntidadDestinosNombre, objEntidadEntity.Identidad, bSeleccionado))
                Next
            Next
            cbcEntidadDestino.EndUpdate()
            cbcEntidadDestino.MostrarTextoDinamicamente = True
            cbcEntidadDestino.Enabled = True
            If EsInitializado = True Then
                PantallaBackgroundPaint.LlevarTextoTitulo(Me.cbcEntidadDestino, True)
                CampoValidacionEsRequeridoLlevar(cbcEntidadDestino, True)
            End If
        Else
            ' With no entity type checked, the destination combo has no items and no "all" entry,
            ' shows a placeholder and is disabled.
            cbcEntidadDestino.ItemTodosMostrar = False
            cbcEntidadDestino.EndUpdate()
            cbcEntidadDestino.MostrarTextoDinamicamente = False
            cbcEntidadDestino.Text = "[" & SoporteDeIdiomas.TomarTexto(10028) & "]"
            cbcEntidadDestino.Enabled = False
            If EsInitializado = True Then
                PantallaBackgroundPaint.LlevarTextoTitulo(Me.cbcEntidadDestino, False)
                CampoValidacionEsRequeridoLlevar(cbcEntidadDestino, False)
            End If
        End If

        If EsInitializado = True Then
            CampoValidacionLimpiarError(cbcEntidadDestino)
        End If


    End Sub


#End Region

#Region "Propiedades"
    ''' <summary>
    ''' Holds the input criteria until Buscar replaces it with a newly built dictionary, which
    ''' CriterioBusqueda then returns.
    ''' </summary>
    Private _dicCriterioBusqueda As Dictionary(Of enDBCriterioBusquedaPlanificacion, Object) = Nothing
    ''' <summary>
    ''' True when apunte type 2 is checked; it controls whether the client combo is enabled and
    ''' required and how Buscar writes the Cliente criterion.
    ''' </summary>
    Private _bCobroSeleccionado As Boolean = False
    ''' <summary>
    ''' True when apunte type 1 is checked; it plays the same role for the supplier combo and the
    ''' Proveedor criterion.
    ''' </summary>
    Private _bPagoSeleccionado As Boolean = False

    ''' <summary>
    ''' Variable almacena el diccionario con los criterios de la busqueda de Planificaci?n
    ''' </summary>
    ''' <returns>revuelve el diccionario de BusquedaApunte</returns>
    Public ReadOnly Property CriterioBusqueda() As Dictionary(Of enDBCriterioBusquedaPlanificacion, Object)
        Get
            ' Returns the dictionary built by the last Buscar. If no search ran, it returns the
            ' constructor's dictionary, or the empty one created for a null argument.
            Return _dicCriterioBusqueda
        End Get
    End Property
#End Region

#Region "Private Override Methods"
    ''' <summary>
    ''' Eventos cada vez que hay un cambio en la pantalla se reciben aqu?
    ''' cada vez que el cuadro de di?logo se marca de sucio
    ''' </summary>
    Protected Overrides Sub OnDirty()
        ' Every change that marks the dialog dirty re-evaluates whether the search and clear
        ' buttons make sense.
        ManejarHabilitacionBotones()
    End Sub
    ''' <summary>
    ''' Cambia el estado que tienen los controles deshabilitados
    ''' </summary>
    Private Sub ManejarHabilitacionBotones()
        Dim bAndPantallaVacia As Boolean = True
        bAndPantallaVacia = EsPantallaLimpia()
        ' Search and clear are enabled only when at least one field differs from the default state
        ' that Limpiar restores.
        btnBuscar.Enabled = Not bAndPantallaVacia
        btnLimpiar.Enabled = Not bAndPantallaVacia
    End Sub

    ''' <summary>
    ''' Verifica que no hay nada en el pantalla
    ''' </summary>
    Private Function EsPantallaLimpia() As Boolean
        ' The screen counts as clean when the start date equals its picker's FechaMin, the end
        ' date equals its FechaMax, every text box is empty, and every list combo has its "all"
        ' entry selected. A single difference, such as a typed invoice reference, makes it False.
        Dim bAndPantallaVacia As Boolean = True

        bAndPantallaVacia = bAndPantallaVacia And dtpFechaInicial.DiaSelecionado = dtpFechaInicial.FechaMin
        bAndPantallaVacia = bAndPantallaVacia And dtpFechaUltimo.DiaSelecionado = dtpFechaUltimo.FechaMax
        bAndPantallaVacia = bAndPantallaVacia And txtApuntesEnPlan.Text.Length = 0
        bAndPantallaVacia = bAndPantallaVacia And txtFactura.Text.Length = 0
        bAndPantallaVacia = bAndPantallaVacia And txtFrequencia.Text.Length = 0
        bAndPantallaVacia = bAndPantallaVacia And txtNotas.Text.Length = 0
        bAndPantallaVacia = bAndPantallaVacia And txtPorcentaje.Text.Length = 0
        bAndPantallaVacia = bAndPantallaVacia And txtSaldoApuntes.Text.Length = 0
        bAndPantallaVacia = bAndPantallaVacia And txtConcepto.Text.Length = 0
        bAndPantallaVacia = bAndPantallaVacia And cbcConcepto.ItemTodosMostrarSelecionada
        bAndPantallaVacia = bAndPantallaVacia And cbcCliente.ItemTodosMostrarSelecionada
        bAndPantallaVacia = bAndPantallaVacia And cbcProveedor.ItemTodosMostrarSelecionada
        bAndPantallaVacia = bAndPantallaVacia And cbcEntidadTipo.ItemTodosMostrarSelecionada
        bAndPantallaVacia = bAndPantallaVacia And cbcEntidadDestino.ItemTodosMostrarSelecionada
        bAndPantallaVacia = bAndPantallaVacia And cbcApunteTipo.ItemTodosMostrarSelecionada
        bAndPantallaVacia = bAndPantallaVacia And cbcPlanTipo.ItemTodosMostrarSelecionada
        bAndPantallaVacia = bAndPantallaVacia And txtNotas.Text.Length = 0

        Return bAndPantallaVacia
    End Function




    ''' <summary>
    ''' Limpiar todas las cajas de entradas
    ''' </summary>
    Protected Overrides Sub Limpiar()
        ' Restores the clean state checked by EsPantallaLimpia: dates go to the picker bounds,
        ' texts are emptied and every item in the fixed lists is checked. The apunte and entity
        ' types are checked before the reloads below, because those reloads read the checked
        ' types.
        Dim objSimpleItemCheckList As SimpleItemCheckList = Nothing

        dtpFechaInicial.DiaSelecionado = dtpFechaInicial.FechaMin()
        dtpFechaUltimo.DiaSelecionado = dtpFechaUltimo.FechaMax()
        txtApuntesEnPlan.Text = String.Empty
        txtFactura.Text = String.Empty
        txtFrequencia.Text = String.Empty
        txtNotas.Text = String.Empty
        txtPorcentaje.Text = String.Empty
        txtSaldoApuntes.Text = String.Empty
        txtConcepto.Text = String.Empty
        For Each objSimpleItemCheckList In Me.cbcCliente.ListItems
            objSimpleItemCheckList.ItemChecked = True
        Next
        For Each objSimpleItemCheckList In Me.cbcProveedor.ListItems
            objSimpleItemCheckList.ItemChecked = True
        Next

        For Each objSimpleItemCheckList In Me.cbcEntidadTipo.ListItems
            objSimpleItemCheckList.ItemChecked = True
        Next

        For Each objSimpleItemCheckList In Me.cbcPlanTipo.ListItems
            objSimpleItemCheckList.ItemChecked = True
        Next
        For Each objSimpleItemCheckList In Me.cbcApunteTipo.ListItems
            objSimpleItemCheckList.ItemChecked = True
        Next
        ' Both dependent lists are rebuilt with bMantenerSeleccionados False, so every loaded
        ' concept and destination ends up checked.
        LlevarConcepto(False)
        LlevarEntidadesDestino(False)

        ' Errors are cleared on every field so the reset screen shows none.
        CampoValidacionLimpiarError(txtApuntesEnPlan)
        CampoValidacionLimpiarError(txtFactura)
        CampoValidacionLimpiarError(txtFrequencia)
        CampoValidacionLimpiarError(txtNotas)
        CampoValidacionLimpiarError(txtPorcentaje)
        CampoValidacionLimpiarError(txtSaldoApuntes)
        CampoValidacionLimpiarError(txtConcepto)
        CampoValidacionLimpiarError(cbcConcepto)
        CampoValidacionLimpiarError(cbcCliente)
        CampoValidacionLimpiarError(cbcProveedor)
        CampoValidacionLimpiarError(cbcEntidadTipo)
        CampoValidacionLimpiarError(cbcEntidadDestino)
        CampoValidacionLimpiarError(cbcPlanTipo)
        CampoValidacionLimpiarError(cbcApunteTipo)

        ' After the reset the screen is clean again, so this disables search and clear.
        ManejarHabilitacionBotones()
        Me.Invalidate()
    End Sub


    ''' <summary>
    ''' Interface IValidar. Validar los datos
    ''' </summary>
    ''' <returns>Devuelve True cuando validaci?n NO detecta un problema</returns>
    Protected Overrides Function Validar() As Boolean
        ' Runs each registered field validator first, then applies a cross-field rule the
        ' individual validators cannot express.
        Dim bResult As Boolean = True

        bResult = Me.CampoValidacionValidarPrimerNivel()

        ' The rule applies only when the three fields involved passed on their own, so it does not
        ' add a second error on top of an existing one. It requires either free-text concept or at
        ' least one checked concept; if both are empty, cbcConcepto gets an error and the result
        ' is False.
        If CampoValidacionPassedValidacion(cbcApunteTipo) = True And CampoValidacionPassedValidacion(cbcConcepto) = True And CampoValidacionPassedValidacion(txtConcepto) = True Then
            If txtConcepto.Text.Length = 0 And cbcConcepto.CheckedItems.Count = 0 Then
                CampoValidacionSetError(Me.cbcConcepto, SoporteDeIdiomas.TomarTexto(16033))
                bResult = False
            End If
        End If

        Return bResult
    End Function


    ''' <summary>
    ''' Funci?n sobre reescrita para recoger cuando el usuario desea cerrar
    ''' el cuadro de di?logo con un resultado "OK" o pulsando en el bot?n Aceptar
    ''' </summary>
    Protected Overrides Function Aceptar() As Boolean
        Dim bResult As Boolean = False

        ' A clean screen performs no search and returns False. Otherwise the result is Buscar's,
        ' which is True on every path of its code.
        If EsPantallaLimpia() = False Then
            bResult = Buscar()
        End If

        Return bResult
    End Function

    ''' <summary>
    ''' Proceso que recoje todos los criterios introducidos por el usuario
    ''' </summary>
    Private Function Buscar() As Boolean
        Dim bResult As Boolean = True
        Dim bAnadir As Boolean = False
        Dim strConceptosSeleccionados As List(Of String) = Nothing
        Dim iPlanFrecuenciaTipoSeleccionado As List(Of Integer) = Nothing
        Dim objConceptoEntity As ConceptoEntity
        Dim objSimpleItemCheckList As SimpleItemCheckList = Nothing


        ' A new dictionary is built from the controls. Scalar keys are added only for non-empty
        ' inputs, while every list combo always contributes a key, except Cliente in one case. The
        ' layout matches what the Inicializar methods read, so the result can reopen this screen.
        _dicCriterioBusqueda = New Dictionary(Of enDBCriterioBusquedaPlanificacion, Object)

        ' The dates are added whenever the picker shows text, including when they sit at their
        ' default bounds.
        If dtpFechaInicial.Text.Length > 0 Then
            _dicCriterioBusqueda.Add(enDBCriterioBusquedaPlanificacion.FechaInicio, dtpFechaInicial.DiaSelecionado)
        End If
        If dtpFechaUltimo.Text.Length > 0 Then
            _dicCriterioBusqueda.Add(enDBCriterioBusquedaPlanificacion.FechaFinal, dtpFechaUltimo.DiaSelecionado)
        End If
        If txtApuntesEnPlan.Text.Length > 0 Then
            ' Counts and frequency are stored as Int32, and amounts as Double from
            ' GetStringAsDouble on trimmed text, the reverse of the formatting done in
            ' InicializarVarias.
            _dicCriterioBusqueda.Add(enDBCriterioBusquedaPlanificacion.NroApuntesPlanificados, Convert.ToInt32(txtApuntesEnPlan.Text))
        End If
        If txtFactura.Text.Length > 0 Then
            _dicCriterioBusqueda.Add(enDBCriterioBusquedaPlanificacion.FacturaReferencia, CStr(txtFactura.Text))
        End If
        If txtPorcentaje.Text.Length > 0 Then
            _dicCriterioBusqueda.Add(enDBCriterioBusquedaPlanificacion.PorcentajeApunte, AlroVio.PresentacionNumeros.GetStringAsDouble(txtPorcentaje.Text.Trim))
        End If
        If txtSaldoApuntes.Text.Length > 0 Then
            _dicCriterioBusqueda.Add(enDBCriterioBusquedaPlanificacion.SaldoApuntesPorPlanificar, AlroVio.PresentacionNumeros.GetStringAsDouble(txtSaldoApuntes.Text.Trim))
        End If
        If txtConcepto.Text.Length > 0 Then
            _dicCriterioBusqueda.Add(enDBCriterioBusquedaPlanificacion.Concepto, CStr(txtConcepto.Text))
        End If

        If txtFrequencia.Text.Length > 0 Then
            _dicCriterioBusqueda.Add(enDBCriterioBusquedaPlanificacion.FrequencyRange, Convert.ToInt32(txtFrequencia.Text))
        End If

        ' When "all" is selected, a list from CrearListaDeIntegerConValorMenosUno is stored; when
        ' the screen is reopened, a list containing -1 checks every item.
        If cbcPlanTipo.ItemTodosMostrarSelecionada = True Then
            _dicCriterioBusqueda.Add(enDBCriterioBusquedaPlanificacion.PlanFrecuenciaTipos, AyudaGeneral.CrearListaDeIntegerConValorMenosUno())
        Else
            _dicCriterioBusqueda.Add(enDBCriterioBusquedaPlanificacion.PlanFrecuenciaTipos, cbcPlanTipo.CheckedItemsComoIdList)
        End If
        ' Conceptos is Nothing only when every concept is selected and no free text was typed.
        ' Otherwise it holds the upper-case "GROUP: NAME" key of each checked concept, which can
        ' be an empty list.
        If cbcConcepto.ItemTodosMostrarSelecionada = True And txtConcepto.Text.Length = 0 Then
            _dicCriterioBusqueda.Add(enDBCriterioBusquedaPlanificacion.Conceptos, Nothing)
        Else
            objConceptoEntity = Nothing
            strConceptosSeleccionados = New List(Of String)
            For Each objSimpleItemCheckList In cbcConcepto.CheckedItems
                ' ItemTag holds the ConceptoEntity that LlevarConcepto attached to each item.
                objConceptoEntity = CType(objSimpleItemCheckList.ItemTag, ConceptoEntity)
                strConceptosSeleccionados.Add(objConceptoEntity.ConceptoGrupo.NombreConceptoGrupo.ToUpper & ": " & objConceptoEntity.NombreConcepto.ToUpper)
            Next
            _dicCriterioBusqueda.Add(enDBCriterioBusquedaPlanificacion.Conceptos, strConceptosSeleccionados)
        End If
        ' With Cobro unchecked, the client criterion is stored as all, whatever the combo shows.
        ' With Cobro checked and no client checked, no Cliente key is written, and on reopening an
        ' absent key checks every client.
        If Me._bCobroSeleccionado = False Or cbcCliente.ItemTodosMostrarSelecionada = True Then
            _dicCriterioBusqueda.Add(enDBCriterioBusquedaPlanificacion.Cliente, AyudaGeneral.CrearListaDeIntegerConValorMenosUno())
        Else
            If cbcCliente.CheckedItems.Count > 0 Then
                _dicCriterioBusqueda.Add(enDBCriterioBusquedaPlanificacion.Cliente, cbcCliente.CheckedItemsComoIdList)
            End If
        End If
        ' With Pago unchecked, or "all" selected, the criterion is the all marker; otherwise it is
        ' the checked ids, which are stored as an empty list if none is checked.
        If Me._bPagoSeleccionado = False Or cbcProveedor.ItemTodosMostrarSelecionada = True Then
            _dicCriterioBusqueda.Add(enDBCriterioBusquedaPlanificacion.Proveedor, AyudaGeneral.CrearListaDeIntegerConValorMenosUno())
        Else
            _dicCriterioBusqueda.Add(enDBCriterioBusquedaPlanificacion.Proveedor, cbcProveedor.CheckedItemsComoIdList)
        End If
        If cbcEntidadTipo.ItemTodosMostrarSelecionada = True Then
            _dicCriterioBusqueda.Add(enDBCriterioBusquedaPlanificacion.EntidadTipos, AyudaGeneral.CrearListaDeIntegerConValorMenosUno())
        Else
            _dicCriterioBusqueda.Add(enDBCriterioBusquedaPlanificacion.EntidadTipos, cbcEntidadTipo.CheckedItemsComoIdList)
        End If
        ' Destination ids here are entity Identidad values, matching how LlevarEntidadesDestino
        ' restores them.
        If cbcEntidadDestino.ItemTodosMostrarSelecionada = True Then
            _dicCriterioBusqueda.Add(enDBCriterioBusquedaPlanificacion.EntidadDestinos, AyudaGeneral.CrearListaDeIntegerConValorMenosUno())
        Else
            _dicCriterioBusqueda.Add(enDBCriterioBusquedaPlanificacion.EntidadDestinos, cbcEntidadDestino.CheckedItemsComoIdList)
        End If
        If cbcApunteTipo.ItemTodosMostrarSelecionada = True Then
            _dicCriterioBusqueda.Add(enDBCriterioBusquedaPlanificacion.ApunteTipos, AyudaGeneral.CrearListaDeIntegerConValorMenosUno())
        Else
            _dicCriterioBusqueda.Add(enDBCriterioBusquedaPlanificacion.ApunteTipos, cbcApunteTipo.CheckedItemsComoIdList)
        End If

        ' Notes are stored as typed, without trimming.
        If txtNotas.Text.Length > 0 Then
            _dicCriterioBusqueda.Add(enDBCriterioBusquedaPlanificacion.NotasPlanificacion, txtNotas.Text)
        End If

        Return bResult
    End Function


#End Region


End Class
