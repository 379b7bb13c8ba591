' Fills and keeps in step the controls of the plan form: the plan-type, entry-type and
' client-or-supplier combos, the frequency and entry-count boxes, and the first and last date
' pickers. Setup fills each combo from the data layer and preselects from _plan when it is set,
' otherwise from _apunteInicial. Most handlers run only when EsInitializado is true and
' EstaCargando is false, and they hold EstaCargando true while they work so that changes made from
' code are not handled again. Edits to frequency, count or dates recompute the other end through
' CalcularFechaUltimo or CalcularApuntesEnPlan. LlevarPantallaControles then reapplies enabled
' state, required flags and captions, and the add buttons open modal dialogs, reload lists and
' record what was added.
Imports MitaVo.SoporteDeIdiomas
Imports enModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla
Imports MimeNix
Imports CysaTo
Imports CysaTo.EntityClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.CollectionClasses
Imports GTAccesoCapaDatosSoporte
Imports GTAccesoCapaDatosSoporte.enumsAccesoCapaDatos
Imports RalvoNia
Imports GTExportarImportar
Imports AlroVio
Imports GTReportes
Imports QuameDor
Partial Public Class frmPlanificacionAgregarEditarVisualizar
    Inherits frmBase

#Region "Variables Privadas"

#End Region


#Region "Metodos Privados"
    ''' <summary>
    ''' Rebuilds the plan-type combo with every frequency type from the data layer, each item
    ''' carrying the entity itself. With _plan set, the plan's own type is preselected; with only
    ''' _apunteInicial set, the type whose id is 9 is preselected; with neither, nothing is
    ''' selected.
    ''' </summary>
    Private Sub InicializarPlanFrecuenciaTipo()
        Dim recPlanFrecuenciaTipos As CollectionClasses.PlanFrecuenciaTipoCollection = Nothing
        ' Takes the index returned by AgregarItem for the matching item; it stays -1 when nothing
        ' matches, so no selection is forced.
        Dim selectedIndex As Integer = -1

        cboTipoDePlan.BeginUpdate()
        cboTipoDePlan.Clear()
        cboTipoDePlan.NroItemsMostrar = 9

        recPlanFrecuenciaTipos = GTAccesoCapaDatosSoporte.SoportePlanificaciones.ObtenerPlanFrecuenciaTipo()

        Dim recPlanFrecuenciaTipo As PlanFrecuenciaTipoEntity = Nothing
        ' Every branch below adds the same item; the branches differ only in whether the returned
        ' index is kept as the selection.
        For Each recPlanFrecuenciaTipo In recPlanFrecuenciaTipos

            If Not _plan Is Nothing Then  'Agregar  tomarlo del plan
                If recPlanFrecuenciaTipo.IdplanFrecuenciaTipo = _plan.IdplanFrecuenciaTipo Then
                    selectedIndex = _
                        cboTipoDePlan.AgregarItem(New RalvoNia.SimpleItem(recPlanFrecuenciaTipo.IdidiomaPlanFrequenciaTipo, _
                                                                                  MitaVo.SoporteDeIdiomas.TomarTexto(recPlanFrecuenciaTipo.IdidiomaPlanFrequenciaTipo), _
                                                                                  recPlanFrecuenciaTipo.IdplanFrecuenciaTipo, recPlanFrecuenciaTipo))
                Else
                    cboTipoDePlan.AgregarItem(New RalvoNia.SimpleItem(recPlanFrecuenciaTipo.IdidiomaPlanFrequenciaTipo, _
                                                                              MitaVo.SoporteDeIdiomas.TomarTexto(recPlanFrecuenciaTipo.IdidiomaPlanFrequenciaTipo), _
                                                                              recPlanFrecuenciaTipo.IdplanFrecuenciaTipo, recPlanFrecuenciaTipo))
                End If
            ElseIf Not (_apunteInicial Is Nothing) Then 'Copiado
                If recPlanFrecuenciaTipo.IdplanFrecuenciaTipo = 9 Then
                    selectedIndex = _
                        cboTipoDePlan.AgregarItem(New RalvoNia.SimpleItem(recPlanFrecuenciaTipo.IdidiomaPlanFrequenciaTipo, _
                                                                                  MitaVo.SoporteDeIdiomas.TomarTexto(recPlanFrecuenciaTipo.IdidiomaPlanFrequenciaTipo), _
                                                                                  recPlanFrecuenciaTipo.IdplanFrecuenciaTipo, recPlanFrecuenciaTipo))
                Else
                    cboTipoDePlan.AgregarItem(New RalvoNia.SimpleItem(recPlanFrecuenciaTipo.IdidiomaPlanFrequenciaTipo, _
                                                                          MitaVo.SoporteDeIdiomas.TomarTexto(recPlanFrecuenciaTipo.IdidiomaPlanFrequenciaTipo), _
                                                                          recPlanFrecuenciaTipo.IdplanFrecuenciaTipo, recPlanFrecuenciaTipo))
                End If
            Else
                cboTipoDePlan.AgregarItem(New RalvoNia.SimpleItem(recPlanFrecuenciaTipo.IdidiomaPlanFrequenciaTipo, _
                                                                          MitaVo.SoporteDeIdiomas.TomarTexto(recPlanFrecuenciaTipo.IdidiomaPlanFrequenciaTipo), _
                                                                          recPlanFrecuenciaTipo.IdplanFrecuenciaTipo, recPlanFrecuenciaTipo))
            End If

        Next recPlanFrecuenciaTipo
        cboTipoDePlan.EndUpdate()

        ' The selection is applied after EndUpdate, once the whole list is in place.
        If selectedIndex >= 0 Then cboTipoDePlan.SelectedIndex = selectedIndex

    End Sub
    ''' <summary>
    ''' Rebuilds the entry-type combo from the data layer and keeps only the Cobro and Pago types,
    ''' so LlevarClienteProveedor and the other Select Case blocks only ever meet those two ids. The
    ''' preselection follows _plan first, then _apunteInicial, and the result is cached in
    ''' _actualApunteTipo.
    ''' </summary>
    Private Sub InicializarApunteTipo()
        Dim recApunteTipos As CollectionClasses.ApunteTipoCollection = Nothing
        Dim recApunteTipo As ApunteTipoEntity = Nothing
        Dim selectedIndex As Integer = -1
        Dim bEsApuntePermitido As Boolean = False

        cboTipoDeApunte.BeginUpdate()
        cboTipoDeApunte.Clear()

        recApunteTipos = GTAccesoCapaDatosSoporte.SoporteApunte.ObtenerApunteTipos()

        For Each recApunteTipo In recApunteTipos

            ' IIf evaluates both branches before choosing. The nested pair is true for Cobro or
            ' Pago and false for any other type.
            bEsApuntePermitido = CBool(IIf(recApunteTipo.IdapunteTipo = GTAccesoCapaDatosSoporte.enDBApunteTipo.Cobro, True, _
               IIf(recApunteTipo.IdapunteTipo = GTAccesoCapaDatosSoporte.enDBApunteTipo.Pago, True, False)))


            If bEsApuntePermitido = True Then
                If Not _plan Is Nothing Then  'Agregar  tomarlo del plan
                    If recApunteTipo.IdapunteTipo = _plan.IdapunteTipo Then
                        selectedIndex = _
                             cboTipoDeApunte.AgregarItem(New RalvoNia.SimpleItem(recApunteTipo.IdidiomaApunteTipo, _
                                                                                   MitaVo.SoporteDeIdiomas.TomarTexto(recApunteTipo.IdidiomaApunteTipo), _
                                                                                   recApunteTipo.IdapunteTipo))
                    Else
                        cboTipoDeApunte.AgregarItem(New RalvoNia.SimpleItem(recApunteTipo.IdidiomaApunteTipo, _
                                                                               MitaVo.SoporteDeIdiomas.TomarTexto(recApunteTipo.IdidiomaApunteTipo), _
                                                                               recApunteTipo.IdapunteTipo))
                    End If
                ElseIf Not _apunteInicial Is Nothing Then  'Copiado
                    ' When copying, the copied entry's type is reused, so a copy of a Pago entry
                    ' opens with Pago selected.
                    If recApunteTipo.IdapunteTipo = _apunteInicial.IdapunteTipo Then
                        selectedIndex = _
                               cboTipoDeApunte.AgregarItem(New RalvoNia.SimpleItem(recApunteTipo.IdidiomaApunteTipo, _
                                                                                     MitaVo.SoporteDeIdiomas.TomarTexto(recApunteTipo.IdidiomaApunteTipo), _
                                                                                     recApunteTipo.IdapunteTipo))
                    Else
                        cboTipoDeApunte.AgregarItem(New RalvoNia.SimpleItem(recApunteTipo.IdidiomaApunteTipo, _
                                                                                 MitaVo.SoporteDeIdiomas.TomarTexto(recApunteTipo.IdidiomaApunteTipo), _
                                                                                 recApunteTipo.IdapunteTipo))
                    End If
                Else
                    cboTipoDeApunte.AgregarItem(New RalvoNia.SimpleItem(recApunteTipo.IdidiomaApunteTipo, _
                                                                                 MitaVo.SoporteDeIdiomas.TomarTexto(recApunteTipo.IdidiomaApunteTipo), _
                                                                                 recApunteTipo.IdapunteTipo))

                End If

            End If

        Next recApunteTipo

        cboTipoDeApunte.EndUpdate()

        If selectedIndex >= 0 Then cboTipoDeApunte.SelectedIndex = selectedIndex

        ' The selected type is cached so that the change handler can compare the next selection
        ' against it; with no selection the cache is set to 0.
        If Not cboTipoDeApunte.SelectedItem Is Nothing Then
            _actualApunteTipo = cboTipoDeApunte.SelectedItem.ItemID
        Else
            _actualApunteTipo = 0
        End If

    End Sub
    ''' <summary>
    ''' Works out which client or supplier to preselect and loads the matching list. A Cobro reads
    ''' Idcliente and a Pago reads Idproveedor, with _plan taking precedence over _apunteInicial. A
    ''' null field, or a source that is neither type, leaves -1, which selects nothing.
    ''' </summary>
    Private Sub InicializarClienteOProveedor()
        Dim iClienteOProveedorID As Integer = -1

        If Not _plan Is Nothing Then
            If _plan.IdapunteTipo = enDBApunteTipo.Cobro Then
                If Not _plan.TestCurrentFieldValueForNull(PlanFieldIndex.Idcliente) Then
                    iClienteOProveedorID = _plan.Idcliente.Value
                End If
            ElseIf _plan.IdapunteTipo = enDBApunteTipo.Pago Then
                If Not _plan.TestCurrentFieldValueForNull(PlanFieldIndex.Idproveedor) Then
                    iClienteOProveedorID = _plan.Idproveedor.Value
                End If
            End If

        ElseIf Not _apunteInicial Is Nothing Then
            If _apunteInicial.IdapunteTipo = enDBApunteTipo.Cobro Then
                If Not _apunteInicial.TestCurrentFieldValueForNull(ApunteFieldIndex.Idcliente) Then
                    iClienteOProveedorID = _apunteInicial.Idcliente.Value
                End If

            ElseIf _apunteInicial.IdapunteTipo = enDBApunteTipo.Pago Then
                If Not _apunteInicial.TestCurrentFieldValueForNull(ApunteFieldIndex.Idproveedor) Then
                    iClienteOProveedorID = _apunteInicial.Idproveedor.Value
                End If
            End If
        End If

        ' LlevarClienteProveedor decides the list from cboTipoDeApunte's current selection, not
        ' from the source record. If the combo has no selection, the placeholder path runs and the
        ' id is dropped.
        LlevarClienteProveedor(iClienteOProveedorID)

    End Sub
#End Region


#Region "Metodos ControlBase"
    ''' <summary>
    ''' Reacts to a new entry type by reloading, in order, the client-or-supplier list, the
    ''' concepts, the entity type and entity, and the control states.
    ''' </summary>
    Private Sub _cboTipoDeApunteOnSelectedItemChanged(ByVal sender As MimeNix.GTComboBoxDropDownList, ByVal item As RalvoNia.SimpleItem)
        Dim bImportante As Boolean = True

        If EsInitializado And EstaCargando = False Then
            EstaCargando = True

            ' True only when the previously cached type was Nada. It is worked out before the
            ' cache is updated, so it reflects the old selection and not the new one.
            bImportante = _actualApunteTipo = GTAccesoCapaDatosSoporte.enDBApunteTipo.Nada

            If Not cboTipoDeApunte.SelectedItem Is Nothing Then
                _actualApunteTipo = cboTipoDeApunte.SelectedItem.ItemID
            End If

            LlevarClienteProveedor()
            ' The first argument is False only when leaving Nada, and True for a switch between
            ' two real types.
            LlevarConcepto(Not bImportante)
            LlevarEntidadTipoYEntidad(True)
            LlevarPantallaControles()

            EstaCargando = False
        End If
    End Sub
    ''' <summary>
    ''' Changing the plan type recomputes the last date before LlevarPantallaControles shows or
    ''' hides the frequency box for the new type.
    ''' </summary>
    Private Sub _cboTipoDePlanOnSelectedItemChanged(ByVal sender As MimeNix.GTComboBoxDropDownList, ByVal item As RalvoNia.SimpleItem)
        If EsInitializado And EstaCargando = False Then
            EstaCargando = True

            CalcularFechaUltimo()
            LlevarPantallaControles()

            EstaCargando = False
        End If
    End Sub
    ''' <summary>
    ''' Opens the concept dialog. A new concept is put into the concept list only if it is active
    ''' and one of its entry-type links matches the selected entry type; for example, a concept
    ''' linked only to Pago is not shown while Cobro is selected.
    ''' </summary>
    Private Sub _btnAgregarConceptoOnButtonClicked(ByVal sender As MimeNix.GTBoton)
        Dim enTipo As GTAccesoCapaDatosSoporte.enDBApunteTipo = enDBApunteTipo.Cobro
        Dim bEsValido As Boolean = False
        Dim frmConceptoAgregarEditarVisualizar As frmConceptoAgregarEditarVisualizar = Nothing

        frmConceptoAgregarEditarVisualizar = New frmConceptoAgregarEditarVisualizar

        frmConceptoAgregarEditarVisualizar.ShowDialog(Me)

        If frmConceptoAgregarEditarVisualizar.ResultadoDePantalla = enResultadoDePantalla.OK Then
            If frmConceptoAgregarEditarVisualizar.Concepto.EsActivoConcepto AndAlso Not cboTipoDeApunte.SelectedItem Is Nothing Then
                ' Assigning the Integer ItemID to the enum variable relies on implicit conversion.
                enTipo = cboTipoDeApunte.SelectedItem.ItemID
                For Each recConceptoApunteTipo As ConceptoApunteTipoEntity In frmConceptoAgregarEditarVisualizar.Concepto.GetMultiConceptoApunteTipo(True)
                    If recConceptoApunteTipo.IdapunteTipo = enTipo Then
                        bEsValido = True
                        Exit For
                    End If
                Next
                If bEsValido Then
                    ' Passes the label as "group: name" so LlevarConcepto can select the new item
                    ' by its text.
                    LlevarConcepto(True, frmConceptoAgregarEditarVisualizar.Concepto.ConceptoGrupo.NombreConceptoGrupo & ": " & frmConceptoAgregarEditarVisualizar.Concepto.NombreConcepto)
                End If
            End If
            ' Set on any OK result, even when the concept was not put into the list.
            _bEsAgregadoConceptos = True
        End If
        ' The dialog is disposed whether or not it returned OK, after its Concepto has been read.
        frmConceptoAgregarEditarVisualizar.Dispose()

    End Sub
    ''' <summary>
    ''' Routes the add button to the client or the supplier dialog by entry type; with no type
    ''' selected it does nothing.
    ''' </summary>
    Private Sub _btnAgregarClienteProveedorOnButtonClicked(ByVal sender As MimeNix.GTBoton)
        If Not cboTipoDeApunte.SelectedItem Is Nothing Then 'cbo item seleccionado
            Select Case cboTipoDeApunte.SelectedItem.ItemID
                Case enDBApunteTipo.Cobro
                    ManejarAgregarCliente()
                Case enDBApunteTipo.Pago
                    ManejarAgregarProveedor()
            End Select
        End If
    End Sub
    ''' <summary>
    ''' On leaving the box, its text is replaced by the stored value, so a blank or invalid entry
    ''' shows as the 1 it was turned into.
    ''' </summary>
    Private Sub txtFrequencia_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFrequencia.Leave
        If EsInitializado And EstaCargando = False Then
            EstaCargando = True

            txtFrequencia.Text = _iRangoDeDiasFrequencia.ToString

            EstaCargando = False
        End If
    End Sub
    ''' <summary>
    ''' Parses the frequency on each keystroke. Blank, 0, or text that CInt cannot convert (for
    ''' example "abc", or a number beyond Integer range) all store 1; " 7 " stores 7. The last date
    ''' is then recomputed.
    ''' </summary>
    Private Sub txtFrequencia_OnTextChanged(ByVal sender As MimeNix.GTTextBox) Handles txtFrequencia.OnTextChanged
        If EsInitializado And EstaCargando = False Then
            EstaCargando = True

            Try
                If txtFrequencia.Text.Trim.Length = 0 Then
                    _iRangoDeDiasFrequencia = 1
                    ' Exit Try skips the parse and goes straight to CalcularFechaUltimo.
                    Exit Try
                End If
                _iRangoDeDiasFrequencia = CInt(txtFrequencia.Text.Trim)
                If _iRangoDeDiasFrequencia = 0 Then _iRangoDeDiasFrequencia = 1
            Catch
                _iRangoDeDiasFrequencia = 1
            End Try
            CalcularFechaUltimo()

            EstaCargando = False
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as the frequency box: on leaving, the box shows the normalised count.
    ''' </summary>
    Private Sub txtApuntesEnPlan_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtApuntesEnPlan.Leave
        If EsInitializado And EstaCargando = False Then
            EstaCargando = True

            txtApuntesEnPlan.Text = _iApuntesEnPlan.ToString

            EstaCargando = False
        End If
    End Sub
    ''' <summary>
    ''' Parses the entry count with the same rules as the frequency: blank, 0 or unparsable text
    ''' become 1, and the last date is recomputed from the new count.
    ''' </summary>
    Private Sub txtApuntesEnPlan_OnTextChanged(ByVal sender As MimeNix.GTTextBox) Handles txtApuntesEnPlan.OnTextChanged
        If EsInitializado And EstaCargando = False Then
            EstaCargando = True

            Try
                If txtApuntesEnPlan.Text.Trim.Length = 0 Then
                    _iApuntesEnPlan = 1
                    Exit Try
                End If
                _iApuntesEnPlan = CInt(txtApuntesEnPlan.Text.Trim)
                If _iApuntesEnPlan = 0 Then _iApuntesEnPlan = 1
            Catch
                _iApuntesEnPlan = 1
            End Try
            CalcularFechaUltimo()

            EstaCargando = False
        End If
    End Sub
    ''' <summary>
    ''' CalcularFechaUltimo runs before _dtActualFechaInicial is updated, so during that call the
    ''' field still holds the previous first date.
    ''' </summary>
    Private Sub _dtpFechaInicialOnFechaCambiar(ByVal sender As MimeNix.GTComboBoxCalendario, ByVal dtFechaNuevo As Date)
        If EsInitializado And EstaCargando = False Then
            EstaCargando = True

            CalcularFechaUltimo()

            _dtActualFechaInicial = dtpFechaInicial.DiaSelecionado

            EstaCargando = False
        End If
    End Sub
    ''' <summary>
    ''' Records whether the last date moved later in _bExpandirRango, pulls the first date back if
    ''' it now falls after the last date, and defers recomputing the entry count to the timer.
    ''' </summary>
    Private Sub _dtpFechaUltimoOnFechaCambiar(ByVal sender As MimeNix.GTComboBoxCalendario, ByVal dtFechaNuevo As Date)
        If EsInitializado And EstaCargando = False Then
            EstaCargando = True

            ' Compared against the cached previous last date; this must happen before the cache is
            ' overwritten below.
            _bExpandirRango = CBool(IIf(_dtActualFechaUltimo < dtpFechaUltimo.DiaSelecionado, True, False))

            If dtpFechaInicial.DiaSelecionado > dtpFechaUltimo.DiaSelecionado Then
                ' Keeps the range ordered. Any change event this raises is ignored because
                ' EstaCargando is still true.
                dtpFechaInicial.DiaSelecionado = dtpFechaUltimo.DiaSelecionado
            End If

            _dtActualFechaUltimo = dtpFechaUltimo.DiaSelecionado
            ' EstaCargando is not reset here. It stays true until tmrFechaUltimoHack_Tick, so
            ' guarded handlers ignore events that arrive before the tick.
            tmrFechaUltimoHack.Start()
        End If
    End Sub
    ''' <summary>
    ''' Runs once per start: it stops itself, recomputes the entry count from the new dates, and
    ''' only then releases the EstaCargando flag set by the last-date handler.
    ''' </summary>
    Private Sub tmrFechaUltimoHack_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrFechaUltimoHack.Tick
        tmrFechaUltimoHack.Stop()
        CalcularApuntesEnPlan()
        EstaCargando = False
    End Sub
    ''' <summary>
    ''' Unlike the other handlers it does not check or set EstaCargando, so it also runs when the
    ''' entity type is changed from code. It enables the destination combo only when an entity type
    ''' is selected, then reloads the destinations.
    ''' </summary>
    Private Sub _cboEntidadTipoOnSelectedItemChanged(ByVal sender As MimeNix.GTComboBoxDropDownList, ByVal item As RalvoNia.SimpleItem)
        If EsInitializado Then
            If Not cboEntidadTipo.SelectedItem Is Nothing Then
                cboEntidadDestino.Enabled = True
            Else
                cboEntidadDestino.Enabled = False
            End If
            LlevarEntidadDestino()
        End If
    End Sub
    ''' <summary>
    ''' When checked, shows the numeric count again and recomputes the last date. When unchecked,
    ''' sets the last date equal to the first, giving an empty range. Either way the control states
    ''' are then refreshed.
    ''' </summary>
    Private Sub _ucePlanPeriodicosIndefinidosCheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If EsInitializado And EstaCargando = False Then
            EstaCargando = True

            If ucePlanPeriodicosIndefinidos.Checked Then
                txtApuntesEnPlan.Text = _iApuntesEnPlan.ToString
                CalcularFechaUltimo()
            Else
                dtpFechaUltimo.DiaSelecionado = dtpFechaInicial.DiaSelecionado
            End If

            LlevarPantallaControles()

            EstaCargando = False
        End If
    End Sub
#End Region


#Region "Metodos Controles"
    ''' <summary>
    ''' Reapplies enabled state, required flags, validation rules, captions and tooltips from the
    ''' current checkbox, plan type, entry type and screen mode. It is called after any change that
    ''' affects layout.
    ''' </summary>
    Private Sub LlevarPantallaControles()
        Dim bShowFrequencia As Boolean = False
        Dim empresaPreferencia As EmpresaSeleccionada = Nothing

        Dim iWidthTmp As Integer = -1

        empresaPreferencia = SistemaPreferencias.EmpresaSeleccionada

        ' The last date and the entry count can be edited only when the checkbox is ticked and the
        ' form is in Agregar or Editar mode.
        dtpFechaUltimo.Enabled = ucePlanPeriodicosIndefinidos.Checked And (ModoPantalla = enModoPantalla.Agregar Or ModoPantalla = enModoPantalla.Editar)

        txtApuntesEnPlan.Enabled = ucePlanPeriodicosIndefinidos.Checked And (ModoPantalla = enModoPantalla.Agregar Or ModoPantalla = enModoPantalla.Editar)
        CampoValidacionEsRequeridoLlevar(txtApuntesEnPlan, ucePlanPeriodicosIndefinidos.Checked)

        PantallaBackgroundPaint.LlevarTextoTitulo(txtApuntesEnPlan, MitaVo.SoporteDeIdiomas.TomarTexto(12012), ucePlanPeriodicosIndefinidos.Checked)

        ' When unchecked, the count box holds a text label instead of a number, so its validation
        ' switches from numeric with length 15 to upper-case text with the length limit set to -1.
        If ucePlanPeriodicosIndefinidos.Checked = False Then
            txtApuntesEnPlan.Text = TomarTexto(17005)
            txtApuntesEnPlan.TextAlign = System.Windows.Forms.HorizontalAlignment.Left

            CampoValidacionMaxLengthLlevar(txtApuntesEnPlan, -1)
            CampoValidacionValidacionTipoLlevar(txtApuntesEnPlan, CampoValidacionBase.enValidacionTipo.StringToUpper)
        Else
            txtApuntesEnPlan.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
            CampoValidacionMaxLengthLlevar(txtApuntesEnPlan, 15)
            CampoValidacionValidacionTipoLlevar(txtApuntesEnPlan, CampoValidacionBase.enValidacionTipo.Numerico)


        End If

        If Not cboTipoDePlan.SelectedItem Is Nothing Then
            ' The frequency box applies only to the plan type whose id is 9. It can be edited only
            ' in Agregar mode but is shown in every mode.
            bShowFrequencia = cboTipoDePlan.SelectedItem.ItemID = 9
        Else
            bShowFrequencia = False
        End If
        txtFrequencia.Enabled = bShowFrequencia And ModoPantalla = enModoPantalla.Agregar
        txtFrequencia.Visible = bShowFrequencia
        CampoValidacionEsRequeridoLlevar(txtFrequencia, bShowFrequencia)

        If bShowFrequencia Then
            PantallaBackgroundPaint.LlevarTextoTitulo(txtFrequencia, MitaVo.SoporteDeIdiomas.TomarTexto(12032), True)
            iWidthTmp = DorraVik.SchemaFuente.PantallaControlesIncrHorz

            ' The combo shrinks so it ends one control gap before the frequency box, or otherwise
            ' stretches to the box's right edge. For example, with combo Left 100, box Left 300,
            ' box Width 60 and a gap of 8, the width is 192 when the box is shown and 260 when it
            ' is hidden.
            cboTipoDePlan.Width = txtFrequencia.Left - iWidthTmp - cboTipoDePlan.Left

        Else
            PantallaBackgroundPaint.LlevarTextoTitulo(txtFrequencia, String.Empty, False)
            cboTipoDePlan.Width = txtFrequencia.Left + txtFrequencia.Width - cboTipoDePlan.Left
        End If

        ' Client or supplier can be chosen or added only in Agregar mode and only once an entry
        ' type is selected.
        cboClienteProveedor.Enabled = Not cboTipoDeApunte.SelectedItem Is Nothing And ModoPantalla = enModoPantalla.Agregar
        btnAgregarClienteOProveedor.Enabled = Not cboTipoDeApunte.SelectedItem Is Nothing And ModoPantalla = enModoPantalla.Agregar

        If Not cboTipoDeApunte.SelectedItem Is Nothing Then 'cbo item seleccionado
            Select Case cboTipoDeApunte.SelectedItem.ItemID
                Case enDBApunteTipo.Cobro
                    ' Whether client or supplier is required comes from the selected company's
                    ' preference and is applied to the caption as well as to validation.
                    CampoValidacionEsRequeridoLlevar(cboClienteProveedor, empresaPreferencia.ParametroClienteYProveedorObligatorioParaApuntes)
                    CampoValidacionNombreLlevar(cboClienteProveedor, 12019, "")
                    PantallaBackgroundPaint.LlevarTextoTitulo(cboClienteProveedor, MitaVo.SoporteDeIdiomas.TomarTexto(12019), empresaPreferencia.ParametroClienteYProveedorObligatorioParaApuntes)

                    CampoValidacionNombreLlevar(btnAgregarClienteOProveedor, 11000, MitaVo.SoporteDeIdiomas.TomarTexto(11000))

                    Me.ttBase.SetToolTip(Me.btnAgregarClienteOProveedor, MitaVo.SoporteDeIdiomas.TomarTexto(11000))

                Case enDBApunteTipo.Pago
                    CampoValidacionEsRequeridoLlevar(cboClienteProveedor, empresaPreferencia.ParametroClienteYProveedorObligatorioParaApuntes)
                    CampoValidacionNombreLlevar(cboClienteProveedor, 12020, "")
                    PantallaBackgroundPaint.LlevarTextoTitulo(cboClienteProveedor, MitaVo.SoporteDeIdiomas.TomarTexto(12020), empresaPreferencia.ParametroClienteYProveedorObligatorioParaApuntes)

                    CampoValidacionNombreLlevar(btnAgregarClienteOProveedor, 11001, MitaVo.SoporteDeIdiomas.TomarTexto(11001))

                    Me.ttBase.SetToolTip(Me.btnAgregarClienteOProveedor, MitaVo.SoporteDeIdiomas.TomarTexto(11001))
            End Select
        Else
            ' With no entry type, the field is not required, gets its own caption, and the add
            ' button loses its name and tooltip.
            CampoValidacionEsRequeridoLlevar(cboClienteProveedor, False)
            CampoValidacionNombreLlevar(cboClienteProveedor, 12021, "")
            PantallaBackgroundPaint.LlevarTextoTitulo(cboClienteProveedor, MitaVo.SoporteDeIdiomas.TomarTexto(12021), False)

            CampoValidacionNombreLlevar(btnAgregarClienteOProveedor, -1, String.Empty)

            Me.ttBase.SetToolTip(Me.btnAgregarClienteOProveedor, String.Empty)
        End If

        ' Forces a repaint so the caption changes made through PantallaBackgroundPaint appear.
        Me.Invalidate()
    End Sub
    ''' <summary>
    ''' Loads clients for Cobro and suppliers for Pago, preselecting the given id. The default -1
    ''' means no preselection; any other type id leaves the combo as it is.
    ''' </summary>
    Private Sub LlevarClienteProveedor(Optional ByVal iIDSelecionada As Integer = -1)
        If Not cboTipoDeApunte.SelectedItem Is Nothing Then 'cbo item seleccionado
            Select Case cboTipoDeApunte.SelectedItem.ItemID
                Case enDBApunteTipo.Cobro
                    LlevarClientesPorCobro(iIDSelecionada)
                Case enDBApunteTipo.Pago
                    LlevarProveedoresPorPago(iIDSelecionada)
            End Select
        Else
            LlevarClienteProveedorNada()
        End If
    End Sub
    ''' <summary>
    ''' Empties the combo and shows a bracketed placeholder text instead of an item.
    ''' </summary>
    Private Sub LlevarClienteProveedorNada()
        cboClienteProveedor.BeginUpdate()
        cboClienteProveedor.Clear()
        cboClienteProveedor.EndUpdate()

        cboClienteProveedor.Text = "(" & MitaVo.SoporteDeIdiomas.TomarTexto(58600) & ")"
    End Sub
    ''' <summary>
    ''' Loads the selected company's clients and selects the one whose id matches. When none
    ''' matches, it shows one of two bracketed placeholders, depending on whether the list has any
    ''' items.
    ''' </summary>
    Private Sub LlevarClientesPorCobro(Optional ByVal iIDClienteSelecionada As Integer = -1)
        Dim recCliente As CysaTo.EntityClasses.ClienteEntity = Nothing
        Dim clientes As CysaTo.CollectionClasses.ClienteCollection = Nothing
        Dim selectedIndex As Integer = -1

        cboClienteProveedor.BeginUpdate()
        cboClienteProveedor.Clear()

        clientes = GTAccesoCapaDatosSoporte.SoporteClientes.ObtenerClientes(AlroVio.SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, False)

        For Each recCliente In clientes
            ' The >= 0 test keeps the default -1 from matching any client.
            If (iIDClienteSelecionada >= 0) And (recCliente.Idcliente = iIDClienteSelecionada) Then
                selectedIndex = cboClienteProveedor.AgregarItem(New RalvoNia.SimpleItem(-1, recCliente.NombreCliente, recCliente.Idcliente))
            Else
                cboClienteProveedor.AgregarItem(New RalvoNia.SimpleItem(-1, recCliente.NombreCliente, recCliente.Idcliente))
            End If

        Next recCliente

        cboClienteProveedor.EndUpdate()

        ' Setting SelectedIndex after EndUpdate selects the item; otherwise the placeholder text
        ' stands in for a selection.
        If selectedIndex >= 0 Then
            cboClienteProveedor.SelectedIndex = selectedIndex
        Else
            If cboClienteProveedor.ItemCount > 0 Then
                cboClienteProveedor.Text = "(" & MitaVo.SoporteDeIdiomas.TomarTexto(17001) & ")" 'Seleccione una opcion...
            Else
                cboClienteProveedor.Text = "(" & MitaVo.SoporteDeIdiomas.TomarTexto(58601) & ")" 'Agregue un cliente...
            End If
        End If

    End Sub
    ''' <summary>
    ''' Mirror of LlevarClientesPorCobro for suppliers: same preselection by id and the same two
    ''' placeholder cases, with a supplier-specific text when the list is empty.
    ''' </summary>
    Private Sub LlevarProveedoresPorPago(Optional ByVal iIDProveedorSelecionada As Integer = -1)
        Dim recProveedor As CysaTo.EntityClasses.ProveedorEntity = Nothing
        Dim proveedores As CysaTo.CollectionClasses.ProveedorCollection = Nothing
        Dim selectedIndex As Integer = -1

        cboClienteProveedor.BeginUpdate()
        cboClienteProveedor.Clear()

        proveedores = GTAccesoCapaDatosSoporte.SoporteProveedores.ObtenerProveedores(AlroVio.SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, False)

        For Each recProveedor In proveedores
            If (iIDProveedorSelecionada >= 0) And (recProveedor.Idproveedor = iIDProveedorSelecionada) Then
                selectedIndex = _
    cboClienteProveedor.AgregarItem(New RalvoNia.SimpleItem(-1, recProveedor.NombreProveedor, recProveedor.Idproveedor))
            Else
                cboClienteProveedor.AgregarItem(New RalvoNia.SimpleItem(-1, recProveedor.NombreProveedor, recProveedor.Idproveedor))
            End If

        Next recProveedor

        cboClienteProveedor.EndUpdate()

        If selectedIndex >= 0 Then
            cboClienteProveedor.SelectedIndex = selectedIndex
        Else
            If cboClienteProveedor.ItemCount > 0 Then
                cboClienteProveedor.Text = "(" & MitaVo.SoporteDeIdiomas.TomarTexto(17001) & ")" 'Seleccione una opcion...
            Else
                cboClienteProveedor.Text = "(" & MitaVo.SoporteDeIdiomas.TomarTexto(58602) & ")" 'Agregue un Proveedor...
            End If
        End If


    End Sub
    ''' <summary>
    ''' Chooses between the combo-driven concept loader and the no-entry-type loader, based on
    ''' whether an entry type is selected; both arguments are passed through unchanged.
    ''' </summary>
    Private Sub LlevarConcepto(ByVal bEvitarReseleccionarActivo As Boolean, Optional ByVal strActivoItem As String = "")
        If Not cboTipoDeApunte.SelectedItem Is Nothing Then
            LlevarConceptoPorComboBox(bEvitarReseleccionarActivo, strActivoItem)
        Else
            LlevarConceptoPorNingunApunteTipo()
        End If
    End Sub
#End Region


#Region "Metodos Agregados"
    ''' <summary>
    ''' Opens the client dialog in Agregar mode. On OK it reloads the list with the new client
    ''' selected, refreshes control states, and records that a client was added and its id.
    ''' </summary>
    Private Sub ManejarAgregarCliente()
        Dim frmClienteAgregarEditarVisualizar As frmClienteAgregarEditarVisualizar = Nothing

        frmClienteAgregarEditarVisualizar = New frmClienteAgregarEditarVisualizar(enModoPantalla.Agregar)
        frmClienteAgregarEditarVisualizar.ShowDialog(Me)

        If frmClienteAgregarEditarVisualizar.ResultadoDePantalla = enResultadoDePantalla.OK Then
            ' Goes through LlevarClienteProveedor, so the new client is loaded only while Cobro is
            ' still the selected entry type.
            LlevarClienteProveedor(frmClienteAgregarEditarVisualizar.Cliente.Idcliente)
            LlevarPantallaControles()
            _bEsAgregadoClientes = True
            _iAgregadoClienteID = frmClienteAgregarEditarVisualizar.Cliente.Idcliente
        End If
        ' Disposed in both outcomes, after its Cliente has been read.
        frmClienteAgregarEditarVisualizar.Dispose()
    End Sub
    ''' <summary>
    ''' Supplier counterpart of ManejarAgregarCliente: on OK it reloads and selects the new
    ''' supplier, refreshes the controls, and records the flag and id.
    ''' </summary>
    Private Sub ManejarAgregarProveedor()
        Dim frmProveedorAgregarEditarVisualizar As frmProveedorAgregarEditarVisualizar = Nothing

        frmProveedorAgregarEditarVisualizar = New frmProveedorAgregarEditarVisualizar(enModoPantalla.Agregar)

        frmProveedorAgregarEditarVisualizar.ShowDialog(Me)

        If frmProveedorAgregarEditarVisualizar.ResultadoDePantalla = enResultadoDePantalla.OK Then
            LlevarClienteProveedor(frmProveedorAgregarEditarVisualizar.Proveedor.Idproveedor)
            LlevarPantallaControles()
            _bEsAgregadoProveedores = True
            _iAgregadoProveedorID = frmProveedorAgregarEditarVisualizar.Proveedor.Idproveedor
        End If
        ' Disposed in both outcomes, after its Proveedor has been read.
        frmProveedorAgregarEditarVisualizar.Dispose()
    End Sub
#End Region


End Class
