' Sets up a form for adding, editing or viewing a planned series of entries. It places the
' controls, gives them titles, registers their validation, wires their events and fills their
' first values. Most controls can be edited only in insert or edit mode, and some only in insert
' mode. A company setting decides whether the concept is typed freely in cbeConcepto or picked
' from cboConcepto; both sit in the same spot and only one is shown. First values come from the
' existing `_plan` if there is one, otherwise from `_apunteInicial`, otherwise from defaults.
' InicializarControles calls InicializarVarias before InicializarCalendarios because the calendar
' step reads the counters that step fills.
Imports MimeNix
Imports CysaTo
Imports CysaTo.CollectionClasses
Imports CysaTo.FactoryClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.RelationClasses
Imports CysaTo.HelperClasses
Imports RalvoNia
Imports CysaTo.EntityClasses
Imports AlroVio
Imports GTAccesoCapaDatosSoporte
Imports DorraVik
Imports enModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla
Imports MitaVo

Partial Public Class frmPlanificacionAgregarEditarVisualizar
	Inherits frmBase

#Region " FORMS CONTROLS "

#End Region

#Region " FORMS INITIALIZATION (CONTROLS - PLACING - TITLES - VALIDATION) "
    ''' <summary>
    ''' Lays out four rows of controls. Each control's Left is built from the Left and Width of the
    ''' control before it plus a gap, so a control must be placed before the one after it in its
    ''' row.
    ''' </summary>
    Private Sub InicializarControlesPosicion()

        Dim iPantallaPosicionX As Integer = -1
        Dim iPantallaPosicionY As Integer = -1
        Dim iControlesPosicionX As Integer = -1
        Dim iControlesPosicionY As Integer = -1
        Dim iControlesPosicionYPlanPeriodica As Integer = -1

        Dim bBotonesHabilitarFecha As Boolean = False

        ' Base column width. The layout below builds every width from this value, and the form
        ' width is four of these columns plus gaps.
        Dim iControlesAnchura As Integer = 210

        Dim iTercio As Integer = 0

        Dim bPermisoConceptosAnadir As Boolean = False

        Dim bEditaConcepto As Boolean = False

        'CALCULO DE LOS PRECALCULOS

        'Sobre el pantallaPosicionX + los distintos pantallaEspacios, vamos sumando para averiguar la posicion X de cada control
        'Sobre el pantallaPosicionY + los distintos controlesEspacios, vamos sumando para averiguar la posicion Y de cada control

        'se calcula aquí que en funcion de la posicionX, las dimensiones y las posiciones de los controles

        iPantallaPosicionY = PantallaBackgroundPaint.CabeceraLineaTope + SchemaFuente.PantallaBorde + SchemaFuente.CamposTitulosFuenteTamano
        iPantallaPosicionX = SchemaFuente.PantallaBorde
        iControlesPosicionX = SchemaFuente.PantallaControlesIncrHorz
        iControlesPosicionY = SchemaFuente.CampoIncrementoVerticalConCabecera
        ' A button height, used only to add room below the notes box when the form height is set.
        iControlesPosicionYPlanPeriodica = SchemaFuente.BotoneHeight

        ' True in insert or edit mode. Controls that AND this with the insert-mode test can be
        ' changed only while inserting; the rest can also be changed while editing.
        bBotonesHabilitarFecha = ModoPantalla = enModoPantalla.enModoInsertar Or _
                                  ModoPantalla = enModoPantalla.enModoEditar
        bEditaConcepto = AlroVio.SistemaPreferencias.EmpresaSeleccionada.ParametroConceptoPermiteLibreTexto
        bPermisoConceptosAnadir = AlroVio.SistemaPreferencias.UsuarioConectado. _
                                  UsuarioTienePermisos(enDBUsuarioPermiso.AnadirConcepto) Or _
                                  AlroVio.SistemaPreferencias.UsuarioConectado. _
                                  UsuarioTienePermisos(enDBUsuarioPermiso.AnadirMovimientoParaCualquierUsuario)

        ' Parity of the gap (0 or 1 when the gap is not negative). It is added to the concept
        ' width so an odd gap, whose half is rounded by CInt, still lines up with the row below.
        iTercio = iControlesPosicionX Mod 2

        cboTipoDePlan.Top = iPantallaPosicionY
        cboTipoDePlan.Left = iPantallaPosicionX * 2
        cboTipoDePlan.Width = iControlesAnchura
        cboTipoDePlan.Enabled = bBotonesHabilitarFecha And ModoPantalla = enModoPantalla.enModoInsertar

        txtFrequencia.Top = iPantallaPosicionY
        txtFrequencia.Left = cboTipoDePlan.Left + cboTipoDePlan.Width + iControlesPosicionX
        ' With a gap of 10 this is CInt(105 - 5) - 10 = 90. txtApuntesEnPlan below gets 100 + 10 =
        ' 110, so the two boxes plus one gap fill exactly one 210 column.
        txtFrequencia.Width = CInt((iControlesAnchura / 2) - (iControlesPosicionX / 2)) - 10
        txtFrequencia.Enabled = bBotonesHabilitarFecha And ModoPantalla = enModoPantalla.enModoInsertar


        dtpFechaInicial.Top = iPantallaPosicionY
        dtpFechaInicial.Left = txtFrequencia.Left + txtFrequencia.Width + iControlesPosicionX
        ' Division binds before subtraction, so this is 210 minus half of (checkbox width + half
        ' gap). The checkbox width here is its design-time width, because it is not set anywhere
        ' in this method.
        dtpFechaInicial.Width = CInt(iControlesAnchura - (ucePlanPeriodicosIndefinidos.Width + (iControlesPosicionX / 2)) / 2)
        dtpFechaInicial.Enabled = bBotonesHabilitarFecha And ModoPantalla = enModoPantalla.enModoInsertar

        ' Centres the checkbox vertically on the date row using the date picker's height, which is
        ' also not changed in this method.
        ucePlanPeriodicosIndefinidos.Top = CInt(iPantallaPosicionY + (dtpFechaUltimo.Height - ucePlanPeriodicosIndefinidos.Height) / 2)
        ucePlanPeriodicosIndefinidos.Left = dtpFechaInicial.Left + dtpFechaInicial.Width + iControlesPosicionX
        ucePlanPeriodicosIndefinidos.Enabled = bBotonesHabilitarFecha

        dtpFechaUltimo.Top = iPantallaPosicionY
        ' Only half a gap is left after the checkbox, so the checkbox and the final date read as
        ' one unit.
        dtpFechaUltimo.Left = CInt(ucePlanPeriodicosIndefinidos.Left + ucePlanPeriodicosIndefinidos.Width + iControlesPosicionX / 2)
        dtpFechaUltimo.Width = CInt(iControlesAnchura - (ucePlanPeriodicosIndefinidos.Width + (iControlesPosicionX / 2)) / 2)
        dtpFechaUltimo.Enabled = bBotonesHabilitarFecha

        txtApuntesEnPlan.Top = iPantallaPosicionY
        txtApuntesEnPlan.Left = dtpFechaUltimo.Left + dtpFechaUltimo.Width + iControlesPosicionX
        txtApuntesEnPlan.Width = CInt((iControlesAnchura / 2) - (iControlesPosicionX / 2)) + 10
        txtApuntesEnPlan.Enabled = bBotonesHabilitarFecha


        cboTipoDeApunte.Top = iPantallaPosicionY + iControlesPosicionY
        cboTipoDeApunte.Left = iPantallaPosicionX * 2
        cboTipoDeApunte.Width = iControlesAnchura
        cboTipoDeApunte.Enabled = bBotonesHabilitarFecha And ModoPantalla = enModoPantalla.enModoInsertar

        cbeConcepto.Top = iPantallaPosicionY + iControlesPosicionY
        cbeConcepto.Left = cboTipoDeApunte.Left + cboTipoDeApunte.Width + iControlesPosicionX
        cbeConcepto.Enabled = bBotonesHabilitarFecha And ModoPantalla = enModoPantalla.enModoInsertar
        ' cbeConcepto and cboConcepto share the same position, and exactly one of them is visible,
        ' depending on the company's free-text concept setting.
        cbeConcepto.Visible = bEditaConcepto

        cboConcepto.Top = iPantallaPosicionY + iControlesPosicionY
        cboConcepto.Left = cboTipoDeApunte.Left + cboTipoDeApunte.Width + iControlesPosicionX
        cboConcepto.Enabled = bBotonesHabilitarFecha And ModoPantalla = enModoPantalla.enModoInsertar
        cboConcepto.Visible = Not bEditaConcepto

        'Si añadir concepto está activado en la utilidad de permisos
        If bPermisoConceptosAnadir = True Then
            cbeConcepto.Width = CInt((iControlesAnchura * 1.5) + (-iControlesPosicionX) / 2 + iTercio + 10) - btnAgregarConcepto.Width

            cboConcepto.Width = CInt((iControlesAnchura * 1.5) + (-iControlesPosicionX) / 2 + iTercio + 10) - btnAgregarConcepto.Width

        Else 
            cbeConcepto.Width = CInt((iControlesAnchura * 1.5) + iControlesPosicionX / 2 + iTercio + 10)

            cboConcepto.Width = CInt((iControlesAnchura * 1.5) + iControlesPosicionX / 2 + iTercio + 10)
        End If

        With btnAgregarConcepto
            .Top = iPantallaPosicionY + iControlesPosicionY
            .Left = cbeConcepto.Left + cbeConcepto.Width + iControlesPosicionX
            .Enabled = bBotonesHabilitarFecha
            ' The button is laid out in every case, but it is shown only with the permission. The
            ' next block uses its position only in that case.
            .Visible = bPermisoConceptosAnadir 
        End With


        cboClienteProveedor.Top = iPantallaPosicionY + iControlesPosicionY
        ' Leaves room for the add-client button plus gaps. With a gap of 10 this is CInt(315 - (5
        ' + button width)) - 10.
        cboClienteProveedor.Width = CInt((iControlesAnchura * 1.5) - ((iControlesPosicionX / 2) + (btnAgregarClienteOProveedor.Width))) - 10
        cboClienteProveedor.Enabled = bBotonesHabilitarFecha And ModoPantalla = enModoPantalla.enModoInsertar

        ' Starts after the add-concept button when it is visible, otherwise straight after the
        ' concept box, so no gap is left for a hidden button.
        If bPermisoConceptosAnadir = True Then
            cboClienteProveedor.Left = btnAgregarConcepto.Left + btnAgregarConcepto.Width + iControlesPosicionX
        Else
            cboClienteProveedor.Left = cbeConcepto.Left + cbeConcepto.Width + iControlesPosicionX
        End If

        With btnAgregarClienteOProveedor
            .Top = iPantallaPosicionY + iControlesPosicionY
            .Left = cboClienteProveedor.Left + cboClienteProveedor.Width + iControlesPosicionX
            .Enabled = bBotonesHabilitarFecha And ModoPantalla = enModoPantalla.enModoInsertar
        End With

        cboEntidadTipo.Top = iPantallaPosicionY + (iControlesPosicionY * 2)
        cboEntidadTipo.Left = iPantallaPosicionX * 2
        cboEntidadTipo.Width = iControlesAnchura - (iControlesPosicionX + 30)
        cboEntidadTipo.Enabled = bBotonesHabilitarFecha

        cboEntidadDestino.Top = iPantallaPosicionY + (iControlesPosicionY * 2)
        cboEntidadDestino.Left = cboEntidadTipo.Left + cboEntidadTipo.Width + iControlesPosicionX
        cboEntidadDestino.Width = iControlesAnchura - 5
        cboEntidadDestino.Enabled = bBotonesHabilitarFecha

        txtSaldoApuntes.Top = iPantallaPosicionY + iControlesPosicionY * 2
        txtSaldoApuntes.Left = cboEntidadDestino.Left + cboEntidadDestino.Width + iControlesPosicionX
        ' Three equal boxes share this row. With a width of 210 each one is CInt(470 / 3) - 5 =
        ' 157 - 5 = 152.
        txtSaldoApuntes.Width = CInt((iControlesAnchura * 2 + 50) / 3) - 5
        txtSaldoApuntes.Enabled = bBotonesHabilitarFecha

        txtPorcentaje.Top = iPantallaPosicionY + iControlesPosicionY * 2
        txtPorcentaje.Left = txtSaldoApuntes.Left + txtSaldoApuntes.Width + iControlesPosicionX
        txtPorcentaje.Width = CInt((iControlesAnchura * 2 + 50) / 3) - 5
        txtPorcentaje.Enabled = bBotonesHabilitarFecha

        txtFactura.Top = iPantallaPosicionY + iControlesPosicionY * 2
        txtFactura.Left = txtPorcentaje.Left + txtPorcentaje.Width + iControlesPosicionX
        txtFactura.Width = CInt((iControlesAnchura * 2 + 50) / 3) - 5
        txtFactura.Enabled = bBotonesHabilitarFecha

        txtNotas.Top = iPantallaPosicionY + iControlesPosicionY * 3
        txtNotas.Left = iPantallaPosicionX * 2
        ' Spans all four columns and the three gaps between them. With a gap of 10 this is 840 +
        ' 30 = 870.
        txtNotas.Width = (iControlesAnchura * 4) + (iControlesPosicionX * 3)
        txtNotas.Enabled = bBotonesHabilitarFecha


        ' Form width is four columns, three gaps and a margin of four times the screen border.
        ' With a border of 10 and a gap of 10 this is 40 + 840 + 30 = 910, which leaves 20 on each
        ' side of the notes box, since it starts at twice the border.
        Me.Width = iPantallaPosicionX * 4 + iControlesAnchura * 4 + (iControlesPosicionX * 3)

        ' Height is measured from the notes box, the last control, so adding a row below it means
        ' changing this line.
        Me.Height = txtNotas.Top + txtNotas.Height + iControlesPosicionYPlanPeriodica + iPantallaPosicionX * 3

    End Sub

    ''' <summary>
    ''' Sets the caption for each control from language text IDs, and tooltips for the checkbox and
    ''' the buttons. The same numeric IDs are passed to the validators in InicializarValidacion.
    ''' </summary>
    Private Sub InicializarCamposTitulos()
        Dim bEditaConcepto As Boolean = False
        bEditaConcepto = AlroVio.SistemaPreferencias.EmpresaSeleccionada.ParametroConceptoPermiteLibreTexto

        PantallaBackgroundPaint.LlevarTextoTitulo(cboTipoDePlan, SoporteDeIdiomas.TomarTexto(58400), True)
        PantallaBackgroundPaint.LlevarTextoTitulo(txtFrequencia, SoporteDeIdiomas.TomarTexto(12032), False)
        PantallaBackgroundPaint.LlevarTextoTitulo(dtpFechaInicial, SoporteDeIdiomas.TomarTexto(12010), False)
        ttBase.SetToolTip(ucePlanPeriodicosIndefinidos, SoporteDeIdiomas.TomarTexto(59001))
        PantallaBackgroundPaint.LlevarTextoTitulo(dtpFechaUltimo, SoporteDeIdiomas.TomarTexto(12011), False)
        PantallaBackgroundPaint.LlevarTextoTitulo(txtApuntesEnPlan, SoporteDeIdiomas.TomarTexto(12012), True)
        PantallaBackgroundPaint.LlevarTextoTitulo(cboTipoDeApunte, SoporteDeIdiomas.TomarTexto(12023), True)

        ' The concept control that is in use gets the caption, and the hidden one gets an empty
        ' caption with a False flag. The flag is true when an existing plan or a starting entry is
        ' loaded, which is the same condition the concept validator receives.
        If bEditaConcepto = True Then
            PantallaBackgroundPaint.LlevarTextoTitulo(cbeConcepto, SoporteDeIdiomas.TomarTexto(12024), Not _plan Is Nothing Or Not _apunteInicial Is Nothing)
            PantallaBackgroundPaint.LlevarTextoTitulo(cboConcepto, String.Empty, False)
        Else
            PantallaBackgroundPaint.LlevarTextoTitulo(cbeConcepto, String.Empty, False)
            PantallaBackgroundPaint.LlevarTextoTitulo(cboConcepto, SoporteDeIdiomas.TomarTexto(12024), Not _plan Is Nothing Or Not _apunteInicial Is Nothing)
        End If
        ttBase.SetToolTip(btnAgregarConcepto, (SoporteDeIdiomas.TomarTexto(13007)))

        ' The flag comes from the company rule that makes client or supplier required for entries,
        ' the same value its validator gets.
        PantallaBackgroundPaint.LlevarTextoTitulo(cboClienteProveedor, SoporteDeIdiomas.TomarTexto(12021), AlroVio.SistemaPreferencias.EmpresaSeleccionada.ParametroClienteYProveedorObligatorioParaApuntes)
        ttBase.SetToolTip(btnAgregarClienteOProveedor, String.Empty)

        PantallaBackgroundPaint.LlevarTextoTitulo(cboEntidadTipo, SoporteDeIdiomas.TomarTexto(12049), Not _plan Is Nothing Or Not _apunteInicial Is Nothing)
        PantallaBackgroundPaint.LlevarTextoTitulo(cboEntidadDestino, SoporteDeIdiomas.TomarTexto(12050), Not _plan Is Nothing Or Not _apunteInicial Is Nothing)
        PantallaBackgroundPaint.LlevarTextoTitulo(txtSaldoApuntes, SoporteDeIdiomas.TomarTexto(12003), True)
        PantallaBackgroundPaint.LlevarTextoTitulo(txtPorcentaje, SoporteDeIdiomas.TomarTexto(58401), False)
        PantallaBackgroundPaint.LlevarTextoTitulo(txtFactura, SoporteDeIdiomas.TomarTexto(12027), False)
        PantallaBackgroundPaint.LlevarTextoTitulo(txtNotas, SoporteDeIdiomas.TomarTexto(12014), False)

    End Sub

    ''' <summary>
    ''' Registers a validator for each control in the same order as the layout. Nothing is
    ''' registered in view mode, so a view-only form has no validation.
    ''' </summary>
    Private Sub InicializarValidacion()
        Dim bEditaConcepto As Boolean = False
        bEditaConcepto = AlroVio.SistemaPreferencias.EmpresaSeleccionada.ParametroConceptoPermiteLibreTexto

        If ModoPantalla <> enModoPantalla.enModoVisualizar Then
            ' The fifth argument is true only when inserting a new plan without a starting entry.
            ' The same test is used for the entry-type and client validators.
            CampoValidacionAgregar(New QuameDor.CampoValidacionComboBoxDropDownList(Me, errProveedor, cboTipoDePlan, 58400, (ModoPantalla = enModoPantalla.enModoInsertar And _apunteInicial Is Nothing), True), True)
            CampoValidacionAgregar(New QuameDor.CampoValidacionTextBox(Me, errProveedor, QuameDor.CampoValidacionBase.enValidacionTipo.Entero, txtFrequencia, 12032, True, 3), True)
            CampoValidacionAgregar(New QuameDor.CampoValidacionComboBoxCalendario(Me, errProveedor, dtpFechaInicial, 12010), True)
            CampoValidacionAgregar(New QuameDor.CampoValidacionUltraCheckEditor(Me, errProveedor, ucePlanPeriodicosIndefinidos, 59001), True)
            CampoValidacionAgregar(New QuameDor.CampoValidacionComboBoxCalendario(Me, errProveedor, dtpFechaUltimo, 12011), True)
            CampoValidacionAgregar(New QuameDor.CampoValidacionTextBox(Me, errProveedor, QuameDor.CampoValidacionBase.enValidacionTipo.Entero, txtApuntesEnPlan, 12012, True, 3), True)
            CampoValidacionAgregar(New QuameDor.CampoValidacionComboBoxDropDownList(Me, errProveedor, cboTipoDeApunte, 12023, (ModoPantalla = enModoPantalla.enModoInsertar And _apunteInicial Is Nothing), True), True)

            ' The hidden concept control is registered with text ID -1 and False flags. These two
            ' calls and the -1 button below are the only registrations with a False final argument
            ' to CampoValidacionAgregar.
            If bEditaConcepto = True Then
                CampoValidacionAgregar(New QuameDor.CampoValidacionComboBoxEscribir(Me, errProveedor, QuameDor.CampoValidacionBase.enValidacionTipo.Texto, cbeConcepto, 12024, (Not _plan Is Nothing Or Not _apunteInicial Is Nothing), 99), True)
                CampoValidacionAgregar(New QuameDor.CampoValidacionComboBoxDropDownList(Me, errProveedor, cboConcepto, -1, False, False), False)
            Else
                CampoValidacionAgregar(New QuameDor.CampoValidacionComboBoxEscribir(Me, errProveedor, QuameDor.CampoValidacionBase.enValidacionTipo.Texto, cbeConcepto, -1, False, 99), False)
                CampoValidacionAgregar(New QuameDor.CampoValidacionComboBoxDropDownList(Me, errProveedor, cboConcepto, 12024, False, (Not _plan Is Nothing Or Not _apunteInicial Is Nothing)), True)
            End If
            CampoValidacionAgregar(New QuameDor.CampoValidacionBotone(Me, errProveedor, btnAgregarConcepto, 13007), True)
            CampoValidacionAgregar(New QuameDor.CampoValidacionComboBoxDropDownList(Me, errProveedor, cboClienteProveedor, 12021, (ModoPantalla = enModoPantalla.enModoInsertar And _apunteInicial Is Nothing), AlroVio.SistemaPreferencias.EmpresaSeleccionada.ParametroClienteYProveedorObligatorioParaApuntes), True)
            CampoValidacionAgregar(New QuameDor.CampoValidacionBotone(Me, errProveedor, btnAgregarClienteOProveedor, -1), True)
            CampoValidacionAgregar(New QuameDor.CampoValidacionComboBoxDropDownList(Me, errProveedor, cboEntidadTipo, 12049, False, False), True)
            CampoValidacionAgregar(New QuameDor.CampoValidacionComboBoxDropDownList(Me, errProveedor, cboEntidadDestino, 12050, False, False), True)
            CampoValidacionAgregar(New QuameDor.CampoValidacionTextBox(Me, errProveedor, QuameDor.CampoValidacionBase.enValidacionTipo.Saldo, txtSaldoApuntes, 12003, True, 30), True)
            CampoValidacionAgregar(New QuameDor.CampoValidacionTextBox(Me, errProveedor, QuameDor.CampoValidacionBase.enValidacionTipo.Porcentaje, txtPorcentaje, 58401, True, 30), True)
            CampoValidacionAgregar(New QuameDor.CampoValidacionTextBox(Me, errProveedor, QuameDor.CampoValidacionBase.enValidacionTipo.Texto, txtFactura, 12027, False, 199), True)
            CampoValidacionAgregar(New QuameDor.CampoValidacionTextBoxMultiline(Me, errProveedor, QuameDor.CampoValidacionBase.enValidacionTipo.Texto, txtNotas, 12014, False, 249), True)
        End If

    End Sub

    ''' <summary>
    ''' Subscribes handlers with AddHandler. Calling this more than once would subscribe each
    ''' handler again, so every event would then run its handler several times.
    ''' </summary>
    Private Sub InicializarEventosDePantalla()
        AddHandler dtpFechaInicial.OnFechaCambiar, AddressOf _dtpFechaInicialOnFechaCambiar
        AddHandler dtpFechaUltimo.OnFechaCambiar, AddressOf _dtpFechaUltimoOnFechaCambiar
        AddHandler ucePlanPeriodicosIndefinidos.CheckedChanged, AddressOf _ucePlanPeriodicosIndefinidosCheckedChanged
        AddHandler cboTipoDeApunte.OnSelectedItemChanged, AddressOf _cboTipoDeApunteOnSelectedItemChanged
        AddHandler cboTipoDePlan.OnSelectedItemChanged, AddressOf _cboTipoDePlanOnSelectedItemChanged
        AddHandler cboEntidadTipo.OnSelectedItemChanged, AddressOf _cboEntidadTipoOnSelectedItemChanged
        AddHandler btnAgregarConcepto.OnButtonClicked, AddressOf _btnAgregarConceptoOnButtonClicked
        AddHandler btnAgregarClienteOProveedor.OnButtonClicked, AddressOf _btnAgregarClienteProveedorOnButtonClicked

    End Sub

#End Region

#Region " BASE CLASES "

#Region " INICIALIZAR CONTROLES "
    ''' <summary>
    ''' Loads the data into the controls. The general fields and counters are filled first, then the
    ''' calendars that depend on them, then the combo lists, concept, entity and apunte count, and
    ''' finally client or supplier.
    ''' </summary>
    Private Sub InicializarControles()

        InicializarVarias()
        InicializarCalendarios()
        InicializarPlanFrecuenciaTipo()
        InicializarApunteTipo()

        ' The concept comes from the plan if there is one, otherwise from the starting entry. With
        ' neither, an empty concept is passed with False.
        If Not _plan Is Nothing Then
            LlevarConcepto(True, _plan.ConceptoPlan)
        ElseIf Not _apunteInicial Is Nothing Then
            LlevarConcepto(True, _apunteInicial.ConceptoApunte)
        Else
            LlevarConcepto(False, String.Empty)
        End If

        LlevarEntidadTipoYEntidad(True)

        CalcularApuntesEnPlan()

        InicializarClienteOProveedor()
    End Sub

    ''' <summary>
    ''' Fills the text fields and counters from the plan, from the starting entry, or with defaults.
    ''' </summary>
    Private Sub InicializarVarias()
        If Not _plan Is Nothing Then
            ' Inverted mapping: the box is checked when the plan is not indefinite. New forms
            ' start checked.
            ucePlanPeriodicosIndefinidos.Checked = Not _plan.PeriodicosIndefinidosPlan

            ' Frequency falls back to 1 day when the stored value is null or blank, so
            ' Convert.ToInt32 is only reached with non-blank text. Non-numeric text would still
            ' make it throw.
            If Not _plan.TestCurrentFieldValueForNull(PlanFieldIndex.InformacionAdicionalPlan) Then
                If _plan.InformacionAdicionalPlan.Trim.Length > 0 Then
                    'La carga de los dias de frecuencia de las planificaciones antiguas (anteriores va5) producia un error
                    'si se intentaba cargar con un valor vacío.
                    txtFrequencia.Text = _plan.InformacionAdicionalPlan
                    _iRangoDeDiasFrequencia = Convert.ToInt32(_plan.InformacionAdicionalPlan)
                Else
                    txtFrequencia.Text = "1"
                    _iRangoDeDiasFrequencia = 1
                End If

            Else
                txtFrequencia.Text = "1"
                _iRangoDeDiasFrequencia = 1
            End If

            txtSaldoApuntes.Text = PresentacionNumeros.GetDoubleAsString(_plan.SaldoDefaultPlan, True)
            txtPorcentaje.Text = PresentacionNumeros.GetDoubleAsString(_plan.PorcentajePlan, True)
            txtFactura.Text = _plan.FacturaApuntePlan
            txtNotas.Text = _plan.NotasPlan

        Else

            ucePlanPeriodicosIndefinidos.Checked = True
            txtPorcentaje.Text = PresentacionNumeros.GetDoubleAsString(0, True)

            If Not _apunteInicial Is Nothing Then
                ' Starting from an entry, the count, frequency and balance shown come from the
                ' values already held in `_iApuntesEnPlan`, `_iRangoDeDiasFrequencia` and
                ' `_dSaldoApuntesInicial`.
                txtApuntesEnPlan.Text = _iApuntesEnPlan.ToString()
                txtFrequencia.Text = _iRangoDeDiasFrequencia.ToString()
                txtSaldoApuntes.Text = PresentacionNumeros.GetDoubleAsString(_dSaldoApuntesInicial, True)
                txtFactura.Text = _apunteInicial.FacturaApunte
                txtNotas.Text = _apunteInicial.NotasApunte
            Else
                txtApuntesEnPlan.Text = "1"
                txtFrequencia.Text = "1"
                txtSaldoApuntes.Text = String.Empty
                txtFactura.Text = String.Empty
                txtNotas.Text = String.Empty
                ' A new blank plan starts as one entry. InicializarCalendarios reads
                ' `_iApuntesEnPlan` only in the starting-entry case.
                _iApuntesEnPlan = 1
            End If

        End If

    End Sub

    ''' <summary>
    ''' Chooses the first and last dates, gives them to both pickers, and stores what the pickers
    ''' selected.
    ''' </summary>
    Private Sub InicializarCalendarios()

        ' Assigning Nothing to a DateTime gives DateTime.MinValue. Every branch below overwrites
        ' it.
        Dim dtFechaInicial As DateTime = Nothing
        Dim dtFechaFinal As DateTime = Nothing

        If Not _plan Is Nothing Then
            dtFechaInicial = _plan.FechaInicialPlan
            dtFechaFinal = _plan.FechaUltimoPlan
        ElseIf Not _apunteInicial Is Nothing Then
            dtFechaInicial = CalendarioInfo.ObtenerPrimerDelDia(_apunteInicial.FechaApunte)
            ' The last date is the start plus (count - 1) × frequency days. For example, 4 entries
            ' every 7 days starting on day D end on D + 21.
            dtFechaFinal = CalendarioInfo.ObtenerPrimerDelDia(_apunteInicial.FechaApunte.AddDays((_iApuntesEnPlan - 1) * (_iRangoDeDiasFrequencia)))
        Else
            dtFechaInicial = CalendarioInfo.ObtenerPrimerDelDia(DateTime.Today)
            dtFechaFinal = CalendarioInfo.ObtenerPrimerDelDia(DateTime.Today)
        End If

        ' Both pickers get the start date as their second argument and the company's last possible
        ' period day as their third.
        dtpFechaInicial.Initialize(dtFechaInicial, dtFechaInicial, SistemaPreferencias.EmpresaSeleccionada.FechaUltimoPeriodoPosibleUltimoDia)
        dtpFechaUltimo.Initialize(dtFechaFinal, dtFechaInicial, SistemaPreferencias.EmpresaSeleccionada.FechaUltimoPeriodoPosibleUltimoDia)

        ' The current dates are read back from the pickers rather than taken from the local
        ' values.
        _dtActualFechaInicial = dtpFechaInicial.DiaSelecionado
        _dtActualFechaUltimo = dtpFechaUltimo.DiaSelecionado

    End Sub

#End Region

#End Region

End Class
