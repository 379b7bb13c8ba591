' Fills the plan form's concept, entity-type and destination-entity combo boxes, and counts how
' many entries a periodic plan will produce between its first and last date. The loaders run after
' a movement type is chosen. Without one, the matching "Ninguno" method clears and disables the
' controls. The plan being edited (_plan) or the initial entry (_apunteInicial) decides what is
' preselected, and the plan wins when both exist. Each counting method writes the shared
' _iApuntesEnPlan field. CalcularApuntesEnPlan dispatches to the right method for the selected
' frequency and then shows the result.
Imports DorraVik
Imports MitaVo
Imports RalvoNia
Imports CysaTo
Imports CysaTo.EntityClasses
Imports CysaTo.CollectionClasses
Imports CysaTo.TypedViewClasses
Imports GTAccesoCapaDatosSoporte
Imports AlroVio

Partial Public Class frmPlanificacionAgregarEditarVisualizar
    Inherits ElviLin.frmBase

#Region " Campos Miembros "

    'Los Lists no necesitan estar inicializados en todo momento 
    'ya que los procesamientos matematicos deben suceder en memoria
    'Pero la primera vez deben estar inicializados

#End Region 'Campos Miembros 

#Region " Controles "
#End Region 'Controles

#Region " Metodos Privados "
    ''' <summary>
    ''' Llena el combobox de conceptos segun el apunte tipo con el objetivo
    ''' de registrar algun apunte
    ''' </summary>
    ''' <param name="bEvitarReseleccionarActivo">No reselecciona el activo del combobox</param>
    ''' <remarks></remarks>
    Private Sub LlevarConceptoPorComboBox(ByVal bEvitarReseleccionarActivo As Boolean, ByVal strActivoItem As String)
        Dim oViewTyped As ViewConceptoTypedView = Nothing
        Dim oRow As ViewConceptoRow = Nothing
        ' Stays -1 unless a loaded row matches the requested or previous concept by name. It then
        ' holds the index that AgregarItem returned for that row.
        Dim iSeleccionarIndice As Integer = -1
        Dim bTieneParametroLibreTexto As Boolean = False
        ' Either of the two permissions is enough to enable the add-concept button further down.
        Dim bUsuarioTienePermisosAgregarConceptos As Boolean = False
        Dim strItemTextoAnterior As String = String.Empty

        'Leo el parametro de libre texto
        bTieneParametroLibreTexto = SistemaPreferencias.EmpresaSeleccionada.ParametroConceptoPermiteLibreTexto

        'Leo los permisos del usuario para agregar conceptos
        bUsuarioTienePermisosAgregarConceptos = _
            SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.OcurrenciaConceptoRegistrar) Or _
            SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.ConceptoAgregar)

        'Si debo evitar que se seleccione el mismo elemento...
        If bEvitarReseleccionarActivo = True Then
            'Me fijo si es un elemento introducido manualmente
            If strActivoItem.Length = 0 Then
                'Dependiendo de si tengo parametro texto libre o no...
                If bTieneParametroLibreTexto = True Then
                    'Tomo el texto anterior del combobox escribir
                    strItemTextoAnterior = Me.cbeConcepto.Text
                Else
                    'Tomo el item anterior del combobox
                    If Not cboConcepto.SelectedItem Is Nothing Then strItemTextoAnterior = cboConcepto.SelectedItem.NombreItem
                End If
            End If
        End If

        'Siempre uso las dos, porque la que no se muestra
        'se utiliza para actualizar la fecha del comprobante
        'y el texto a traer del cbeConcepto
        Me.cbeConcepto.BeginUpdate()
        Me.cbeConcepto.Clear()
        Me.cboConcepto.BeginUpdate()
        Me.cboConcepto.Clear()

        ' Loads the concepts for the selected company and movement type. The movement type's
        ' ItemID is cast to enDBApunteTipo, so a movement type must already be selected when this
        ' is called.
        oViewTyped = SoporteConceptos.ObtenerViewConceptos( _
            SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, _
            CType(Me.cboTipoDeApunte.SelectedItem.ItemID, enDBApunteTipo), False)

        For Each oRow In oViewTyped
            'Cargo los datos el combo Concepto
            If strActivoItem.ToUpper = oRow.ConceptoGrupoYnombre.ToUpper Then
                iSeleccionarIndice = cboConcepto.AgregarItem( _
                  New SimpleItem(-1, oRow.ConceptoGrupoYnombre, oRow.Idconcepto, oRow.EsActivoConcepto))
            ElseIf strItemTextoAnterior.ToUpper = oRow.ConceptoGrupoYnombre.ToUpper Then
                iSeleccionarIndice = cboConcepto.AgregarItem( _
                    New SimpleItem(-1, oRow.ConceptoGrupoYnombre, oRow.Idconcepto, oRow.EsActivoConcepto))
            Else
                cboConcepto.AgregarItem( _
                    New SimpleItem(-1, oRow.ConceptoGrupoYnombre, oRow.Idconcepto, oRow.EsActivoConcepto))
            End If

            'Cargo los datos el combo Escribir
            cbeConcepto.AgregarItem( _
                New SimpleItem(-1, oRow.ConceptoGrupoYnombre, oRow.Idconcepto, oRow.EsActivoConcepto))
        Next

        cbeConcepto.EndUpdate()
        cboConcepto.EndUpdate()

        ' The editable combo takes the forced concept first, then the previous text, and is
        ' blanked when neither exists.
        If strActivoItem.Length > 0 Then
            cbeConcepto.Text = strActivoItem
        ElseIf strItemTextoAnterior.Length > 0 Then
            cbeConcepto.Text = strItemTextoAnterior
        Else
            cbeConcepto.Text = String.Empty
        End If

        If iSeleccionarIndice >= 0 Then
            cboConcepto.SelectedIndex = iSeleccionarIndice
        Else
            ' A forced concept missing from the loaded rows is still shown. It is inserted at the
            ' top in brackets with ID -1 and selected.
            If strActivoItem.Length > 0 Then
                iSeleccionarIndice = cboConcepto.InsertarItem(0, _
                    New SimpleItem(-1, "[" & strActivoItem & "]", -1))
                cboConcepto.SelectedIndex = iSeleccionarIndice
            Else
                ' Nothing is selected, so the fixed combo shows a parenthesised placeholder text
                ' instead.
                cboConcepto.Text = "(" & SoporteDeIdiomas.TomarTexto(17001) & ")"
            End If
        End If

        'Habilito o no los controles segun parametro texto libre
        cbeConcepto.Enabled = _
          ModoPantalla = IBackgroundSkinBase.enModoPantalla.Agregar Or _
          ModoPantalla = IBackgroundSkinBase.enModoPantalla.Editar
        cboConcepto.Enabled = _
          ModoPantalla = IBackgroundSkinBase.enModoPantalla.Agregar Or _
          ModoPantalla = IBackgroundSkinBase.enModoPantalla.Editar
        Me.btnAgregarConcepto.Enabled = _
          bUsuarioTienePermisosAgregarConceptos And (ModoPantalla = IBackgroundSkinBase.enModoPantalla.Agregar Or _
          ModoPantalla = IBackgroundSkinBase.enModoPantalla.Editar)

        'Inicializo los mensajes
        If EsInitializado Then
            CampoValidacionEsRequeridoLlevar(cbeConcepto, bTieneParametroLibreTexto)
            PantallaBackgroundPaint.LlevarTextoTitulo(cbeConcepto, bTieneParametroLibreTexto)

            CampoValidacionEsRequeridoLlevar(cboConcepto, Not bTieneParametroLibreTexto)
            PantallaBackgroundPaint.LlevarTextoTitulo(cboConcepto, Not bTieneParametroLibreTexto)

            CampoValidacionSetError(cbeConcepto, String.Empty)
            CampoValidacionSetError(cboConcepto, String.Empty)
            Me.Invalidate()
        End If
    End Sub
    ''' <summary>
    ''' Blanquea y limita los conceptos
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LlevarConceptoPorNingunApunteTipo()
        ' Used when no movement type is selected. Both concept combos are emptied, show a
        ' bracketed prompt, and are disabled together with the add button.
        Me.cbeConcepto.BeginUpdate()
        Me.cbeConcepto.Clear()
        Me.cbeConcepto.EndUpdate()
        Me.cbeConcepto.Text = "[" & SoporteDeIdiomas.TomarTexto(10025) & "]" '"[Seleccione Tipo de Apunte primero]"
        Me.cbeConcepto.Enabled = False

        Me.cboConcepto.BeginUpdate()
        Me.cboConcepto.Clear()
        Me.cboConcepto.EndUpdate()
        Me.cboConcepto.Text = "[" & SoporteDeIdiomas.TomarTexto(10025) & "]" '"[Seleccione Tipo de Apunte primero]"
        Me.cboConcepto.Enabled = False

        Me.btnAgregarConcepto.Enabled = False

        'Inicializo los mensajes
        If EsInitializado Then
            CampoValidacionEsRequeridoLlevar(cbeConcepto, False)
            PantallaBackgroundPaint.LlevarTextoTitulo(cbeConcepto, False)
            CampoValidacionEsRequeridoLlevar(cboConcepto, False)
            PantallaBackgroundPaint.LlevarTextoTitulo(cboConcepto, False)
            CampoValidacionSetError(cbeConcepto, String.Empty)
            CampoValidacionSetError(cboConcepto, String.Empty)
            Me.Invalidate()
        End If
    End Sub
    ''' <summary>
    ''' LLena la entidad tipo
    ''' </summary>
    ''' <param name="bLlevarLists"></param>
    ''' <remarks></remarks>
    Private Sub LlevarEntidadTipoYEntidad(Optional ByVal bLlevarLists As Boolean = False)
        ' The lists are loaded only when the caller asks for it and only until LlevarEntidadTipo
        ' sets _bEsInicializadoEntidadTipo. The entity type is loaded first because
        ' LlevarEntidadDestino reads cboEntidadTipo.SelectedItem.
        If Not _bEsInicializadoEntidadTipo And bLlevarLists Then
            LlevarEntidadTipo()
            LlevarEntidadDestino()
        End If
        ' Whether or not the lists were reloaded, enabled state and validation marks are refreshed
        ' from the current movement-type selection.
        If Me.cboTipoDeApunte.SelectedItem Is Nothing Then
            LlevarEntidadPorNingunApunteTipo()
        Else
            LlevarEntidadPorCobroYPago()
        End If
    End Sub
    ''' <summary>
    ''' LLena las entidades tipo mandante
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LlevarEntidadTipo()
        Dim oSimpleItem As SimpleItem = Nothing
        Dim oViewRow As EntidadTipoEntity = Nothing
        Dim oEntidades As EntidadTipoCollection = Nothing
        ' Assigning Nothing gives the enum's zero value. That value stays when there is neither a
        ' plan nor an initial entry, and it is what each row's type is compared with.
        Dim oEntidadTipoDestino As enDBEntidadTipo = Nothing
        Dim oEntidadTipoElegir As enDBEntidadTipo = Nothing

        Dim iSeleccionarIndice As Integer = -1

        ' Hold the number of active persons and active entities of the company. They decide below
        ' whether each entity type is offered at all.
        Dim iContarPersonasActivas As Integer = -1
        Dim iContarEntidadesActivas As Integer = -1

        Dim bContados As Boolean = False

        Me.cboEntidadTipo.BeginUpdate()
        Me.cboEntidadTipo.Clear()

        If Me.cboTipoDeApunte.SelectedItem Is Nothing Then
            Me.cboEntidadTipo.EndUpdate()
            Me.cboEntidadTipo.Text = "[" & SoporteDeIdiomas.TomarTexto(10029) & "]" '"[Seleccione Tipo de Apunte Primero]"
        Else
            iContarPersonasActivas = SoporteEntidades.ObtenerEntidadContarParaEntidadTipo(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, enDBEntidadTipo.Persona, False)
            iContarEntidadesActivas = SoporteEntidades.ObtenerEntidadContarParaEntidadTipo(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, enDBEntidadTipo.Entidad, False)

            ' An inactive destination is not in the active count, so one is added for its type.
            ' For example, with no active persons and a plan whose inactive destination is a
            ' Persona, the count goes from 0 to 1 and Persona is still listed and preselected.
            If Not _plan Is Nothing Then
                If _plan.EntidadDestino.EsActivoEntidad = False Then
                    Select Case _plan.EntidadDestino.IdentidadTipo
                        Case enDBEntidadTipo.Persona
                            iContarPersonasActivas += 1
                        Case enDBEntidadTipo.Entidad
                            iContarEntidadesActivas += 1
                    End Select
                End If
            ElseIf Not _apunteInicial Is Nothing Then
                If _apunteInicial.EntidadDestino.EsActivoEntidad = False Then
                    Select Case _apunteInicial.EntidadDestino.IdentidadTipo
                        Case enDBEntidadTipo.Persona
                            iContarPersonasActivas += 1
                        Case enDBEntidadTipo.Entidad
                            iContarEntidadesActivas += 1
                    End Select
                End If
            End If

            oEntidades = SoporteEntidadTipo.ObtenerEntidadTipo()

            If Not _plan Is Nothing Then
                oEntidadTipoDestino = CType(_plan.EntidadDestino.IdentidadTipo, enDBEntidadTipo)
            ElseIf Not _apunteInicial Is Nothing Then
                oEntidadTipoDestino = CType(_apunteInicial.EntidadDestino.IdentidadTipo, enDBEntidadTipo)
            End If

            ' Only Persona and Entidad rows update bContados. A row is added when the count for
            ' its type is at least 1.
            For Each oViewRow In oEntidades
                Select Case oViewRow.IdentidadTipo
                    Case enDBEntidadTipo.Persona
                        bContados = iContarPersonasActivas >= 1
                    Case enDBEntidadTipo.Entidad
                        bContados = iContarEntidadesActivas >= 1
                End Select

                If bContados = True Then
                    ' The type of the plan's or initial entry's destination is preselected. When
                    ' nothing matches and the list has exactly one type, that type is selected
                    ' automatically.
                    If oViewRow.IdentidadTipo = oEntidadTipoDestino Then
                        iSeleccionarIndice = cboEntidadTipo.AgregarItem(New SimpleItem(oViewRow.IdidiomaEntidadTipo, SoporteDeIdiomas.TomarTexto(oViewRow.IdidiomaEntidadTipo), oViewRow.IdentidadTipo, oViewRow))
                    Else
                        cboEntidadTipo.AgregarItem(New SimpleItem(oViewRow.IdidiomaEntidadTipo, SoporteDeIdiomas.TomarTexto(oViewRow.IdidiomaEntidadTipo), oViewRow.IdentidadTipo, oViewRow))
                    End If
                End If
            Next
            Me.cboEntidadTipo.EndUpdate()
            If iSeleccionarIndice >= 0 Then
                Me.cboEntidadTipo.SelectedIndex = iSeleccionarIndice
            Else
                If Me.cboEntidadTipo.ListItems.Count = 1 Then
                    Me.cboEntidadTipo.SelectedIndex = 0
                Else
                    Me.cboEntidadTipo.Text = "(" & SoporteDeIdiomas.TomarTexto(17001) & ")"
                End If
            End If

            ' Set only when a movement type was selected. An empty load does not mark the entity
            ' types as initialised, so a later call with bLlevarLists loads them again.
            _bEsInicializadoEntidadTipo = True
        End If
    End Sub
    ''' <summary>
    ''' Llena el list entidad 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LlevarEntidadDestino()
        ' Persona is only a default. It is overwritten from the selected entity type before it is
        ' used.
        Dim enEntidadTipo As enDBEntidadTipo = enDBEntidadTipo.Persona
        Dim oEntidades As EntidadCollection = Nothing
        Dim oEntidad As EntidadEntity = Nothing
        Dim iSeleccionarIndice As Integer = -1

        ' Stays -1 unless the plan's or initial entry's destination has the selected type. In that
        ' case it holds that destination's ID so it can be preselected.
        Dim iIdentidad As Integer = -1

        Me.cboEntidadDestino.BeginUpdate()
        Me.cboEntidadDestino.Clear()

        'Si no tengo elegido el tipo de apunte limpio todo y listo
        If Me.cboTipoDeApunte.SelectedItem Is Nothing Then
            Me.cboEntidadDestino.EndUpdate()
            Me.cboEntidadDestino.Text = "[" & SoporteDeIdiomas.TomarTexto(10029) & "]" '"[Seleccione Tipo de Apunte Primero]"
            'Si no tengo una entidad tipo destino limpio todo y listo
        ElseIf Me.cboEntidadTipo.SelectedItem Is Nothing Then
            Me.cboEntidadDestino.EndUpdate()
            Me.cboEntidadDestino.Text = "[" & SoporteDeIdiomas.TomarTexto(10028) & "]" '"[Seleccione Entidad Tipo Primero]"
        Else
            enEntidadTipo = CType(cboEntidadTipo.SelectedItem.ItemID, enDBEntidadTipo)

            'Traigo las entidades de Entidades Tipo del modo 'Ambos'
            oEntidades = SoporteEntidades.ObtenerEntidades(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, _
                enEntidadTipo, False, False)

            If Not _plan Is Nothing Then
                If enEntidadTipo = _plan.EntidadDestino.IdentidadTipo Then
                    iIdentidad = _plan.IdentidadDestino
                End If
            ElseIf Not _apunteInicial Is Nothing Then
                If enEntidadTipo = _apunteInicial.EntidadDestino.IdentidadTipo Then
                    iIdentidad = _apunteInicial.IdentidadDestino
                End If
            End If

            For Each oEntidad In oEntidades
                ' And binds tighter than Or. The row is preselected when it is the primary entity
                ' and no destination ID is known, or when its ID equals the known destination.
                If iIdentidad = -1 And oEntidad.EsPrimariaEntidad = True Or oEntidad.Identidad = iIdentidad Then
                    iSeleccionarIndice = cboEntidadDestino.AgregarItem( _
                        New SimpleItem(-1, oEntidad.NombreEntidad, oEntidad.Identidad, _
                        GTAyudaDeIconos.IconoParaComboBox.ObtenerIconoParaEntidad(oEntidad, 2), oEntidad))
                Else
                    cboEntidadDestino.AgregarItem( _
                        New SimpleItem(-1, oEntidad.NombreEntidad, oEntidad.Identidad, _
                        GTAyudaDeIconos.IconoParaComboBox.ObtenerIconoParaEntidad(oEntidad, 2), oEntidad))
                End If
            Next

            cboEntidadDestino.EndUpdate()

            If iSeleccionarIndice >= 0 Then
                cboEntidadDestino.SelectedIndex = iSeleccionarIndice
            Else
                ' No loaded row matched. The known destination is then inserted at the top in
                ' brackets and selected, so the saved value is still shown.
                If Not _plan Is Nothing Then
                    iSeleccionarIndice = cboEntidadDestino.InsertarItem(0, _
                        New SimpleItem(-1, "[" & _plan.EntidadDestino.NombreEntidad & "]", _plan.EntidadDestino.Identidad, _
                        GTAyudaDeIconos.IconoParaComboBox.ObtenerIconoParaEntidad(_plan.EntidadDestino, 2), Plan.EntidadDestino))
                    cboEntidadDestino.SelectedIndex = iSeleccionarIndice
                ElseIf Not _apunteInicial Is Nothing Then
                    iSeleccionarIndice = cboEntidadDestino.InsertarItem(0, _
                        New SimpleItem(-1, "[" & _apunteInicial.EntidadDestino.NombreEntidad & "]", _apunteInicial.EntidadDestino.Identidad, _
                        GTAyudaDeIconos.IconoParaComboBox.ObtenerIconoParaEntidad(_apunteInicial.EntidadDestino, 2), _apunteInicial.EntidadDestino))
                    cboEntidadDestino.SelectedIndex = iSeleccionarIndice
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Activa o desactiva la entidad por cobro o pago
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LlevarEntidadPorCobroYPago()
        Dim bDatosEnabled As Boolean = False

        ' Entity fields are editable only in add or edit mode. The destination list also needs an
        ' entity type to be selected first.
        bDatosEnabled = ModoPantalla = IBackgroundSkinBase.enModoPantalla.Agregar Or _
           ModoPantalla = IBackgroundSkinBase.enModoPantalla.Editar

        Me.cboEntidadTipo.Enabled = bDatosEnabled
        Me.cboEntidadDestino.Enabled = bDatosEnabled And Not Me.cboEntidadTipo.SelectedItem Is Nothing

        ' The entity type is always required here. The destination is required only once a type is
        ' selected, matching when it is enabled.
        If EsInitializado Then
            CampoValidacionEsRequeridoLlevar(cboEntidadTipo, True)
            PantallaBackgroundPaint.LlevarTextoTitulo(cboEntidadTipo, SoporteDeIdiomas.TomarTexto(12049), True) '"Entidad Tipo"
            CampoValidacionEsRequeridoLlevar(cboEntidadDestino, Not Me.cboEntidadTipo.SelectedItem Is Nothing)
            PantallaBackgroundPaint.LlevarTextoTitulo(cboEntidadDestino, SoporteDeIdiomas.TomarTexto(12018), Not Me.cboEntidadTipo.SelectedItem Is Nothing) '"Entidad"
            CampoValidacionSetError(Me.cboEntidadTipo, String.Empty)
            CampoValidacionSetError(Me.cboEntidadDestino, String.Empty)
            Me.Invalidate()
        End If
    End Sub
    ''' <summary>
    ''' Limpia la entidad tipo y entidad, ya que no se eligio el tipo de apunte
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LlevarEntidadPorNingunApunteTipo()
        ' Without a movement type, both entity combos are disabled and neither is required.
        Me.cboEntidadTipo.Enabled = False
        Me.cboEntidadDestino.Enabled = False
        If EsInitializado Then
            CampoValidacionEsRequeridoLlevar(cboEntidadTipo, False)
            PantallaBackgroundPaint.LlevarTextoTitulo(cboEntidadTipo, SoporteDeIdiomas.TomarTexto(12049), False) '"Entidad Tipo"
            CampoValidacionEsRequeridoLlevar(cboEntidadDestino, False)
            PantallaBackgroundPaint.LlevarTextoTitulo(cboEntidadDestino, SoporteDeIdiomas.TomarTexto(12018), False) '"Entidad"
            CampoValidacionSetError(cboEntidadTipo, String.Empty)
            CampoValidacionSetError(Me.cboEntidadDestino, String.Empty)
            Me.Invalidate()
        End If
    End Sub
#End Region

#Region " Metodos Propiedades "
    ''' <summary>
    ''' Obtiene un plan para convertirlo en apunte
    ''' Es solo de lectura porque debe ser tomado del formulario o
    ''' crearse un nuevo plan
    ''' </summary>
    ''' <value>Plan</value>
    ''' <returns>Plan</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Plan() As PlanEntity
        Get
            ' Read-only. The plan is either taken from the form or created, and callers read it
            ' after the form closes.
            Return _plan
        End Get
    End Property
    ''' <summary>
    ''' Indica si se agregaron conceptos
    ''' </summary>
    ''' <remarks></remarks>
    Public ReadOnly Property EsAgregadoConceptos() As Boolean
        Get
            ' Set elsewhere in the form when concepts were added from it. Callers can check it and
            ' reload their own concept lists.
            Return _bEsAgregadoConceptos
        End Get
    End Property
    ''' <summary>
    ''' Indica si se agregaron clientes
    ''' </summary>
    ''' <remarks></remarks>
    Public ReadOnly Property EsAgregadoClientes() As Boolean
        Get
            Return _bEsAgregadoClientes
        End Get
    End Property
    ''' <summary>
    ''' Obtiene el ID del cliente agregado
    ''' </summary>
    ''' <remarks></remarks>
    Public ReadOnly Property AgregadoClienteID() As Integer
        Get
            ' ID of the client added from this form. It is meaningful only when EsAgregadoClientes
            ' is True.
            Return _iAgregadoClienteID
        End Get
    End Property
    ''' <summary>
    ''' Indica si se agregaron proveedores
    ''' </summary>
    ''' <remarks></remarks>
    Public ReadOnly Property EsAgregadoProveedores() As Boolean
        Get
            Return _bEsAgregadoProveedores
        End Get
    End Property
    ''' <summary>
    ''' Obtiene el ID del proveedor agregado
    ''' </summary>
    ''' <remarks></remarks>
    Public ReadOnly Property AgregadoProveedorID() As Integer
        Get
            ' ID of the supplier added from this form. It is meaningful only when
            ' EsAgregadoProveedores is True.
            Return _iAgregadoProveedorID
        End Get
    End Property
#End Region

#Region " Plan "

    ''' <summary>
    ''' Recalculates the number of entries in the plan and shows it, but only while
    ''' ucePlanPeriodicosIndefinidos is checked. Otherwise the method returns at once and the count
    ''' is left as it was.
    ''' </summary>
    Private Sub CalcularApuntesEnPlan()
        Dim oPlanFrecuenciaTipo As enDBPlanFrecuenciaTipo = Nothing
        'Retornos
        If Me.ucePlanPeriodicosIndefinidos.Checked = False Then Exit Sub
        'Cojo el pplan tipo
        If Not Me.cboTipoDePlan.SelectedItem Is Nothing Then
            ' The frequency comes from the selected plan-type item's ID. With no plan type, the
            ' count is set to 1 and the Select runs with the enum's zero value.
            oPlanFrecuenciaTipo = CType(cboTipoDePlan.SelectedItem.ItemID, enDBPlanFrecuenciaTipo)
        Else
            _iApuntesEnPlan = 1
        End If
        Select Case oPlanFrecuenciaTipo
            Case enDBPlanFrecuenciaTipo.Ninguno

            Case enDBPlanFrecuenciaTipo.Diario
                Me.CalcularApuntesEnPlanDiario()
            Case enDBPlanFrecuenciaTipo.Semanal
                Me.CalcularApuntesEnPlanSemanal()
            Case enDBPlanFrecuenciaTipo.Quincenal
                Me.CalcularApuntesEnPlanQuincenal()
            Case enDBPlanFrecuenciaTipo.Mensual
                Me.CalcularApuntesEnPlanMensual()
            Case enDBPlanFrecuenciaTipo.Bimestral
                Me.CalcularApuntesEnPlanBimestral()
            Case enDBPlanFrecuenciaTipo.Trimestral
                Me.CalcularApuntesEnPlanTrimestral()
            Case enDBPlanFrecuenciaTipo.Semestral
                Me.CalcularApuntesEnPlanSemestral()
            Case enDBPlanFrecuenciaTipo.Anual
                Me.CalcularApuntesEnPlanAnual()
            Case enDBPlanFrecuenciaTipo.RangoDeDias
                Me.CalcularApuntesEnPlanRangoDeDias()
        End Select
        ' The last date is recalculated from the new count before the count is written into
        ' txtApuntesEnPlan.
        CalcularFechaUltimo()
        txtApuntesEnPlan.Text = _iApuntesEnPlan.ToString()
    End Sub
    ''' <summary>
    ''' Counts one entry per calendar day, both ends included. For example, 1 Jan to 10 Jan gives 9
    ''' + 1 = 10.
    ''' </summary>
    Private Sub CalcularApuntesEnPlanDiario()
        Dim dInicial As DateTime = Nothing
        Dim dUltima As DateTime = Nothing

        dInicial = CalendarioInfo.ObtenerPrimerDelDia(dtpFechaInicial.DiaSelecionado)
        dUltima = CalendarioInfo.ObtenerPrimerDelDia(dtpFechaUltimo.DiaSelecionado)

        ' DateDiff returns a Long, so the result is narrowed to Integer through Convert.ToInt32.
        _iApuntesEnPlan = Convert.ToInt32(DateDiff( _
            DateInterval.Day, dInicial, dUltima, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) + 1)
    End Sub
    Private Sub CalcularApuntesEnPlanSemanal()
        Dim dInicial As DateTime = Nothing
        Dim dUltima As DateTime = Nothing

        dInicial = CalendarioInfo.ObtenerPrimerDelDia(dtpFechaInicial.DiaSelecionado)
        dUltima = CalendarioInfo.ObtenerPrimerDelDia(dtpFechaUltimo.DiaSelecionado)

        ' DateInterval.Weekday counts whole weeks between the dates. For example, 1 Jan to 20 Jan
        ' is 19 days, giving 2 + 1 = 3 entries (1, 8 and 15 Jan).
        _iApuntesEnPlan = Convert.ToInt32(DateDiff( _
            DateInterval.Weekday, dInicial, dUltima, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) + 1)
        ' With _bExpandirRango, a leftover partial week gets one more entry. In the example, 19
        ' Mod 7 = 5, so the count becomes 4.
        If _bExpandirRango = True Then
            If DateDiff(DateInterval.Day, dInicial, dUltima, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) Mod 7 <> 0 Then
                _iApuntesEnPlan += 1
            End If
        End If
    End Sub
    Private Sub CalcularApuntesEnPlanQuincenal()
        Dim dInicial As DateTime = Nothing
        Dim dUltima As DateTime = Nothing
        Dim iQuincenasEnDiferenciaDeMeses As Integer = -1

        dInicial = CalendarioInfo.ObtenerPrimerDelDia(dtpFechaInicial.DiaSelecionado)
        dUltima = CalendarioInfo.ObtenerPrimerDelDia(dtpFechaUltimo.DiaSelecionado)

        ' Each month counts as two fortnights. For example, from 1 Jan to 10 Mar the start day 1
        ' is not after the end day 10, so the 2-month difference gives (2 + 1) * 2 = 6 before the
        ' adjustment below.
        If dInicial.Day <= dUltima.Day Then 'Primer Quincena del Mes
            iQuincenasEnDiferenciaDeMeses = _
                Convert.ToInt32((DateDiff(DateInterval.Month, dInicial, dUltima, _
                 FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) + 1) * 2)
        Else 'Segunda Quincena del Mes
            ' When the start day is later in the month than the end day, the last month is not
            ' complete. For example, 20 Jan to 10 Mar gives 2 * 2 = 4.
            iQuincenasEnDiferenciaDeMeses = _
                Convert.ToInt32(DateDiff(DateInterval.Month, dInicial, dUltima, _
                 FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) * 2)
        End If

        ' Removes the fortnight that would fall after the end day. In the example, 10 < 1 + 15,
        ' so the count becomes 5: 1 Jan, 16 Jan, 1 Feb, 16 Feb, 1 Mar.
        If dInicial.Day <= 15 Then 'Primer Quincena del Mes
            If dUltima.Day < (dInicial.Day + 15) Then
                iQuincenasEnDiferenciaDeMeses -= 1
            End If
        Else 'Segunda Quincena del Mes
            ' For a start in the second half of the month, one fortnight is removed when the end
            ' day falls too early to reach it. In the 20 Jan to 10 Mar example neither test holds:
            ' 15 days before 10 Mar is above the 20th and 10 is below 20, so the count stays 4.
            If dUltima.Day <= 15 And dUltima.AddDays(-15).Day <= dInicial.Day Then
                iQuincenasEnDiferenciaDeMeses -= 1
            ElseIf dUltima.Day >= dInicial.Day Then
                iQuincenasEnDiferenciaDeMeses -= 1
            End If
        End If

        ' With _bExpandirRango, one more fortnight is added when the end day matches the start day
        ' neither directly nor after moving both 15 days ahead.
        If Me._bExpandirRango = True Then
            If dInicial.Day <> dUltima.Day And dInicial.AddDays(15).Day <> dUltima.AddDays(15).Day Then
                iQuincenasEnDiferenciaDeMeses += 1
            End If
        End If

        _iApuntesEnPlan = iQuincenasEnDiferenciaDeMeses
    End Sub
    Private Sub CalcularApuntesEnPlanMensual()
        Dim dInicial As DateTime = Nothing
        Dim dUltima As DateTime = Nothing

        dInicial = CalendarioInfo.ObtenerPrimerDelDia(dtpFechaInicial.DiaSelecionado)
        dUltima = CalendarioInfo.ObtenerPrimerDelDia(dtpFechaUltimo.DiaSelecionado)

        ' Counts one entry per month, both ends included, when the end day reaches the start day.
        ' For example, 15 Jan to 15 Mar gives 2 + 1 = 3, while 31 Jan to 15 Mar gives only 2.
        If dInicial.Day <= dUltima.Day Then
            _iApuntesEnPlan = Convert.ToInt32( _
                DateDiff(DateInterval.Month, dInicial, dUltima, _
                    FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) + 1)
        Else
            _iApuntesEnPlan = Convert.ToInt32( _
                DateDiff(DateInterval.Month, dInicial, dUltima, _
                    FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
        End If

        ' With _bExpandirRango, a differing day of month adds one entry. In the 31 Jan to 15 Mar
        ' example, the count becomes 3.
        If Me._bExpandirRango = True Then
            If dInicial.Day <> dUltima.Day Then
                _iApuntesEnPlan += 1
            End If
        End If
    End Sub
    Private Sub CalcularApuntesEnPlanBimestral()
        Dim dInicial As DateTime = Nothing
        Dim dUltima As DateTime = Nothing
        Dim iMesesEnDiferenciaDeMeses As Integer = -1

        dInicial = CalendarioInfo.ObtenerPrimerDelDia(dtpFechaInicial.DiaSelecionado)
        dUltima = CalendarioInfo.ObtenerPrimerDelDia(dtpFechaUltimo.DiaSelecionado)

        ' The month count is computed as in the monthly case, both ends included when the end day
        ' reaches the start day.
        If dInicial.Day <= dUltima.Day Then
            iMesesEnDiferenciaDeMeses = _
                Convert.ToInt32( _
                    DateDiff(DateInterval.Month, dInicial, dUltima, _
                    FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) + 1)
        Else
            iMesesEnDiferenciaDeMeses = _
                Convert.ToInt32( _
                    DateDiff(DateInterval.Month, dInicial, dUltima, _
                    FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
        End If

        'Le quito la mitad(por bimestre), ya que ya mide restrictivamente el bimestre
        If iMesesEnDiferenciaDeMeses Mod 2 = 0 Then
            _iApuntesEnPlan = Convert.ToInt32(iMesesEnDiferenciaDeMeses / 2)
        Else
            _iApuntesEnPlan = Convert.ToInt32((iMesesEnDiferenciaDeMeses + 1) / 2)
        End If

        If Me._bExpandirRango = True Then
            ' VB Mod keeps the sign, so Jan minus Jun = -5 gives -1. That is still non-zero and
            ' adds one entry when the months are an odd distance apart.
            If (dInicial.Month - dUltima.Month) Mod 2 <> 0 Or dInicial.Day <> dUltima.Day Then
                _iApuntesEnPlan += 1
            End If
        End If
    End Sub
    Private Sub CalcularApuntesEnPlanTrimestral()
        Dim dInicial As DateTime = Nothing
        Dim dUltima As DateTime = Nothing
        Dim iMesesEnDiferenciaDeMeses As Integer = -1

        dInicial = CalendarioInfo.ObtenerPrimerDelDia(dtpFechaInicial.DiaSelecionado)
        dUltima = CalendarioInfo.ObtenerPrimerDelDia(dtpFechaUltimo.DiaSelecionado)

        ' The month count is computed as in the monthly case before being divided into quarters.
        If dInicial.Day <= dUltima.Day Then
            iMesesEnDiferenciaDeMeses = _
                Convert.ToInt32( _
                    DateDiff(DateInterval.Month, dInicial, dUltima, _
                    FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) + 1)
        Else
            iMesesEnDiferenciaDeMeses = _
                Convert.ToInt32( _
                    DateDiff(DateInterval.Month, dInicial, dUltima, _
                    FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
        End If

        ' The three branches round the month count up to a multiple of 3 before dividing. For
        ' example, 15 Jan to 15 Jul gives 7 months and (7 + 2) / 3 = 3 (Jan, Apr, Jul). 15 Jan to
        ' 15 Jun gives (6 + 0) / 3 = 2.
        If iMesesEnDiferenciaDeMeses Mod 3 = 0 Then
            _iApuntesEnPlan = Convert.ToInt32(iMesesEnDiferenciaDeMeses / 3)
        ElseIf (iMesesEnDiferenciaDeMeses + 1) Mod 3 = 0 Then
            _iApuntesEnPlan = Convert.ToInt32((iMesesEnDiferenciaDeMeses + 1) / 3)
        Else
            _iApuntesEnPlan = Convert.ToInt32((iMesesEnDiferenciaDeMeses + 2) / 3)
        End If

        ' With _bExpandirRango, one entry is added when the months are not a whole number of
        ' quarters apart or the days differ. In the 15 Jan to 15 Jul example, -6 Mod 3 = 0 and the
        ' days are equal, so the count stays 3.
        If Me._bExpandirRango = True Then
            If (dInicial.Month - dUltima.Month) Mod 3 <> 0 Or dInicial.Day <> dUltima.Day Then
                _iApuntesEnPlan += 1
            End If
        End If
    End Sub

#End Region 'Plan 
End Class
