' Shows a concept in add, edit or view mode, with its active flag, name, group, applicable apunte
' types and notes. Both constructors run the same setup sequence, and the screen mode decides the
' header, which controls are enabled and whether validation rules are registered. The group combo
' is filled from the selected company's concept groups and can be refilled after a new group is
' created from the side button. Validar checks that the name is unique and, when an edited
' concept's "Group: Name" changes while apuntes or plans use it, records whether to overwrite
' them. Editar reads that recorded flag when it saves.
Imports CysaTo.CollectionClasses
Imports CysaTo.EntityClasses
Imports GTAccesoCapaDatosSoporte
Imports DorraVik
Imports TelsaTra
Imports MitaVo
Imports MimeNix
Imports QuameDor
Imports AlroVio
Imports RalvoNia
Imports CysaTo

Public Class frmConceptoAgregarEditarVisualizar
    Inherits frmBase

    ''' <summary>
    ''' Add-mode constructor: no concept is supplied, so _concepto stays Nothing, and every fill
    ''' routine below treats that as a new, empty concept.
    ''' </summary>
    Sub New()
        MyBase.new()

        'Incializamos los components (Aqui hace todo lo del windows forms designer)
        InitializeComponent()

        ' The mode must be set before InicializarPantalla and InicializarControlesPosicion,
        ' because both read it to choose the header and control enablement.
        Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Agregar

        'Inicializamos la pantalla
        InicializarPantalla()

        'Inicializar todos los controles
        InicializarControlesPresentacionVisual()

        'Inicializar todos los controles
        InicializarControlesPosicion()

        'Incicializar Eventos de la pantalla
        InicializarEventosDePantalla()

        'Inicializamos todos los controles
        InicializarControles()

        'Inicializamos los campos titulos
        InicializarCamposTitulos()

        'Inicializamos las validaciones
        InicializarValidacion()

        ' Set last, so the flag only becomes True once every control is filled and every validator
        ' is registered.
        Me.EsInitializado = True
    End Sub

    Sub New(ByVal modoPantalla As DorraVik.IBackgroundSkinBase.enModoPantalla, _
            ByVal concepto As CysaTo.EntityClasses.ConceptoEntity)
        MyBase.new()

        'Incializamos los components (Aqui hace todo lo del windows forms designer)
        InitializeComponent()

        Me.ModoPantalla = modoPantalla
        _concepto = concepto
        ' Keeps the pre-edit identity as "Group: Name", e.g. group "Viajes" and name "Taxi" give
        ' "Viajes: Taxi". Validar compares against it case-insensitively, and Editar passes it on
        ' to EditarConcepto.
        _strConceptoNombreOriginal = _concepto.ConceptoGrupo.NombreConceptoGrupo & ": " & _concepto.NombreConcepto

        'Inicializamos la pantalla
        InicializarPantalla()

        'Inicializar todos los controles
        InicializarControlesPresentacionVisual()

        'Inicializar todos los controles
        InicializarControlesPosicion()

        'Incicializar Eventos de la pantalla
        InicializarEventosDePantalla()

        'Inicializamos todos los controles
        InicializarControles()

        'Inicializamos los campos titulos
        InicializarCamposTitulos()

        'Inicializamos las validaciones
        InicializarValidacion()

        Me.EsInitializado = True
    End Sub

#Region "Aqui se Inicializa la Pantalla, Controles ... acciones previas"
    ''' <summary>
    ''' Nothing in add mode until Agregar builds the new entity. In edit mode, Editar changes this
    ''' same object in place.
    ''' </summary>
    Private _concepto As ConceptoEntity = Nothing
    Private _strConceptoNombreOriginal As String = String.Empty
    ''' <summary>
    ''' Set only by Validar in edit mode and read by Editar. It stays False unless a rename affects
    ''' existing apuntes or plans.
    ''' </summary>
    Private _bSobreEscribirApunteConcepto As Boolean = False


    Private Sub InicializarPantalla()
        Me.PermiteCambiarTamano = False
        Me.PermiteCerrar = True
        Me.PantallaBackgroundPaint = New BackgroundSkinPantellaStandard

        Select Case Me.ModoPantalla
            Case IBackgroundSkinBase.enModoPantalla.Agregar
                Me.Header = SoporteDeIdiomas.TomarTexto(26200)
                Me.HeaderImage = My.Resources.ConceptoAgregar_48x48
            Case IBackgroundSkinBase.enModoPantalla.Editar
                Me.Header = SoporteDeIdiomas.TomarTexto(26201)
                Me.HeaderImage = My.Resources.ConceptoEditar_48x48
            Case IBackgroundSkinBase.enModoPantalla.Visualizar
                Me.Header = SoporteDeIdiomas.TomarTexto(26202)
                Me.HeaderImage = My.Resources.ConceptoVisualizar_48x48
        End Select

        ' The logs button appears only for an existing concept, only when the user has the
        ' log-viewing permission, and only when the company keeps apunte logs. This also
        ' guarantees that ManejarVisualizarLogs always has a non-null _concepto.
        If (Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Editar Or Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Visualizar) And _
           SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.enConceptosVisualizarLogs) = True And _
           SistemaPreferencias.EmpresaSeleccionada.ParametroLogsDeApuntes = True Then
            Me.SetButtonOpcion1Visible(True, _
                                       My.Resources.LogsLista_24x24, _
                                       Nothing, _
                                       SoporteDeIdiomas.TomarTexto(26203), _
                                       System.Windows.Forms.Keys.F7)
        End If
    End Sub

    ''' <summary>
    ''' Must run before InicializarControlesPosicion, which lays out the form using the heights set
    ''' here (txtNotas.Height and the button's fixed size).
    ''' </summary>
    Private Sub InicializarControlesPresentacionVisual()
        Dim stFuenteBase As System.Drawing.Font = Nothing
        Dim iAltoControl As Integer = -1
        Dim iAltoHeaderControl As Integer = -1
        Dim iAltoItemCombo As Integer = -1

        stFuenteBase = SchemaFuente.FuenteCamposContenido
        iAltoControl = SchemaFuente.CampoTamano
        iAltoHeaderControl = SchemaFuente.CamposContenidoTextoTamano
        iAltoItemCombo = SchemaFuente.CampoTamanoItem

        'Definimos las fuentes
        Me.uceActivo.Font = DorraVik.SchemaFuente.FuenteCamposTitulos
        Me.txtNombreConcepto.Font = stFuenteBase
        Me.cboConceptoGrupo.Font = stFuenteBase
        Me.cbcTipoConcepto.Font = stFuenteBase
        Me.txtNotas.Font = stFuenteBase

        'Definimos el alto general de todos los controles
        Me.txtNombreConcepto.Height = iAltoControl
        ' The button is 8 pixels wider than it is tall, and its corner radius is half of (height -
        ' 6). For example, a height of 24 gives a 32x24 button with radius 9. Convert.ToInt32
        ' rounds halves to even, so a height of 23 gives 8.5, which becomes 8.
        Me.btnAgregarFramilia.FixedSize = New System.Drawing.Size(iAltoControl + 8, iAltoControl)
        Me.btnAgregarFramilia.OverrideRadius(Convert.ToInt32((iAltoControl - 6) / 2))
        Me.cboConceptoGrupo.HeightFixed = iAltoControl
        Me.cbcTipoConcepto.HeightFixed = iAltoControl

        ' Larger text gets three lines of notes and smaller text gets four. For example, a size of
        ' 14 gives 8 + 42 = 50 and a size of 10 gives 8 + 40 = 48.
        If iAltoHeaderControl > 12 Then
            Me.txtNotas.Height = 8 + (iAltoHeaderControl * 3)
        Else
            Me.txtNotas.Height = 8 + (iAltoHeaderControl * 4)
        End If

        'Definimos el alto de los Items Combos
        Me.cboConceptoGrupo.ItemHeight = iAltoItemCombo
        Me.cbcTipoConcepto.ItemHeight = iAltoItemCombo
    End Sub

    Private Sub InicializarControlesPosicion()
        Dim iLeft As Integer = -1

        Dim iAnchoCampo As Integer = -1
        Dim iAnchoBoton As Integer = -1
        Dim iAnchoIncremntoHorizontal As Integer = -1
        Dim iAltoIncremento As Integer = -1
        Dim iAltoIncrementoSinCabecera As Integer = -1
        Dim iAltoBotones As Integer = -1
        Dim bVisible As Boolean = False

        iAnchoCampo = 175
        iLeft = PantallaBackgroundPaint.CabeceraLineaTope + SchemaFuente.PantallaBorde
        iAnchoBoton = SchemaFuente.PantallaBorde
        iAnchoIncremntoHorizontal = SchemaFuente.PantallaControlesIncrHorz
        iAltoIncremento = SchemaFuente.CampoIncrementoVerticalConCabecera
        iAltoIncrementoSinCabecera = SchemaFuente.CampoIncrementoVerticalSinCabecera
        iAltoBotones = SchemaFuente.BotoneHeight
        ' True in add and edit mode. In view mode every input is disabled and the add-group button
        ' is hidden.
        bVisible = ModoPantalla = IBackgroundSkinBase.enModoPantalla.Agregar Or ModoPantalla = IBackgroundSkinBase.enModoPantalla.Editar

        'Activo
        Me.uceActivo.Top = iLeft
        Me.uceActivo.Left = iAnchoBoton * 2
        Me.uceActivo.Width = ((iAnchoCampo * 2) + iAnchoIncremntoHorizontal)
        Me.uceActivo.Enabled = bVisible

        'Nombre del Concepto
        Me.txtNombreConcepto.Top = Me.uceActivo.Top + iAltoIncrementoSinCabecera
        Me.txtNombreConcepto.Left = iAnchoBoton * 2
        Me.txtNombreConcepto.Width = ((iAnchoCampo * 2) + iAnchoIncremntoHorizontal)
        Me.txtNombreConcepto.Enabled = bVisible

        'Concepto Grupo
        Me.cboConceptoGrupo.Top = Me.txtNombreConcepto.Top + iAltoIncremento
        Me.cboConceptoGrupo.Left = iAnchoBoton * 2
        Me.cboConceptoGrupo.Enabled = bVisible
        ' When the add-group button is visible, the combo shrinks by the button's width so that
        ' the button fits on the same row. In view mode the combo takes the full row width
        ' instead.
        If bVisible Then
            Me.cboConceptoGrupo.Width = ((iAnchoCampo * 2) - Me.btnAgregarFramilia.Width)
        Else
            Me.cboConceptoGrupo.Width = ((iAnchoCampo * 2) + iAnchoIncremntoHorizontal)
        End If

        Me.btnAgregarFramilia.Top = Me.txtNombreConcepto.Top + iAltoIncremento
        Me.btnAgregarFramilia.Left = Me.cboConceptoGrupo.Left + Me.cboConceptoGrupo.Width + iAnchoIncremntoHorizontal
        Me.btnAgregarFramilia.Enabled = bVisible
        Me.btnAgregarFramilia.Visible = bVisible

        'Tipos Concepto
        Me.cbcTipoConcepto.Top = Me.cboConceptoGrupo.Top + iAltoIncremento
        Me.cbcTipoConcepto.Left = iAnchoBoton * 2
        Me.cbcTipoConcepto.Width = ((iAnchoCampo * 2) + iAnchoIncremntoHorizontal)
        Me.cbcTipoConcepto.Enabled = bVisible

        'Notas 
        Me.txtNotas.Top = Me.cbcTipoConcepto.Top + iAltoIncremento
        Me.txtNotas.Left = iAnchoBoton * 2
        Me.txtNotas.Width = Me.txtNombreConcepto.Width
        Me.txtNotas.Enabled = bVisible

        'Definimos Antes de Salir Los Tamanos de La pantalla
        Me.Width = (iAnchoBoton * 4) + (iAnchoCampo * 2) + (iAnchoIncremntoHorizontal * 1)
        Me.Height = Me.txtNotas.Top + Me.txtNotas.Height + iAltoBotones + (iAnchoBoton * 3)
    End Sub

    Private Sub InicializarCamposTitulos()
        Dim txtNombreBase As MimeNix.GTTextBox
        Dim oEntEmpleado As UsuarioCamposEmpresaMasterEntity = Nothing

        txtNombreBase = Nothing

        'Nombre del Concepto
        PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtNombreConcepto, SoporteDeIdiomas.TomarTexto(26400), True)
        ttBase.SetToolTip(btnAgregarFramilia, SoporteDeIdiomas.TomarTexto(27000))
        PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboConceptoGrupo, SoporteDeIdiomas.TomarTexto(12058), True)
        PantallaBackgroundPaint.LlevarTextoTitulo(Me.cbcTipoConcepto, SoporteDeIdiomas.TomarTexto(26402), True)
        PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtNotas, SoporteDeIdiomas.TomarTexto(12014))
    End Sub

    Private Sub InicializarValidacion()
        ' No validators are registered in view mode. This matches Validar, which returns True
        ' immediately in that mode.
        If Me.ModoPantalla <> IBackgroundSkinBase.enModoPantalla.Visualizar Then
            'Activo
            CampoValidacionAgregar(New CampoValidacionUltraCheckEditor(Me, Me.errProveedor, Me.uceActivo, 12047), True)
            'Nombre
            CampoValidacionAgregar(New CampoValidacionTextBox(Me, Me.errProveedor, CampoValidacionBase.enValidacionTipo.Texto, Me.txtNombreConcepto, 12015, True, 49), True)
            'Concepto Grupo
            CampoValidacionAgregar(New CampoValidacionComboBoxDropDownList(Me, Me.errProveedor, Me.cboConceptoGrupo, 12058, _concepto Is Nothing, True), True)
            CampoValidacionAgregar(New CampoValidacionBotone(Me, Me.errProveedor, Me.btnAgregarFramilia, 27000), True)
            'Tipo 
            CampoValidacionAgregar(New CampoValidacionComboBoxCheck(Me, Me.errProveedor, Me.cbcTipoConcepto, 26402, True), True)
            'Notas
            CampoValidacionAgregar(New CampoValidacionTextBoxMultiline(Me, Me.errProveedor, CampoValidacionBase.enValidacionTipo.Texto, Me.txtNotas, 12014, False, 249), True)
        End If
    End Sub

    Private Sub InicializarEventosDePantalla()
        ' A dialog opened from this button can add a group, after which the combo is refilled and
        ' the new group is selected.
        AddHandler btnAgregarFramilia.OnButtonClicked, AddressOf _btnAgregarGrupoOnButtonClicked
    End Sub

    ''' <summary>
    ''' Check states and selections depend on _concepto, so the constructor must assign it before
    ''' this runs.
    ''' </summary>
    Private Sub InicializarControles()
        InicializarSimple()
        InicializarConceptosGrupos()
        InicializarApunteTipo()
    End Sub

    Private Sub InicializarSimple()
        If _concepto IsNot Nothing Then
            Me.uceActivo.Checked = _concepto.EsActivoConcepto
            Me.txtNombreConcepto.Text = _concepto.NombreConcepto
            Me.txtNotas.Text = _concepto.NotasConcepto.Trim
        Else
            ' New concepts start active, with an empty name and empty notes.
            Me.uceActivo.Checked = True
            Me.txtNombreConcepto.Text = String.Empty
            Me.txtNotas.Text = String.Empty
        End If
    End Sub

    Private Sub InicializarApunteTipo()
        Dim oTipoApunteColeccion As ApunteTipoCollection = Nothing
        Dim oTipoApunte As ApunteTipoEntity = Nothing
        Dim bChecked As Boolean = False

        Me.cbcTipoConcepto.NingunItemSeleccionadoText = "(" & SoporteDeIdiomas.TomarTexto(17002) & ")"
        Me.cbcTipoConcepto.NroItemsMostrar = 6

        Me.cbcTipoConcepto.BeginUpdate()
        ' The list is cleared first, so calling this again rebuilds it instead of appending
        ' duplicates.
        Me.cbcTipoConcepto.Clear()
        'Todos
        Me.cbcTipoConcepto.ItemTodosMostrar = True
        Me.cbcTipoConcepto.ItemTodosTexto = "[" & SoporteDeIdiomas.TomarTexto(17000) & "]"

        '----------------------------------------------------------------------------------
        'Pongo Aqui todos los Item's de cada tabla
        oTipoApunteColeccion = SoporteApunte.ObtenerApunteTipos
        bChecked = True
        ' In add mode every apunte type starts checked. Otherwise a type is checked only if the
        ' concept already links to its id. For example, if types 1, 2 and 3 exist and the concept
        ' links only to type 2, then only type 2 is checked.
        For Each oTipoApunte In oTipoApunteColeccion
            'Caso single para el cual tenemos el concepto
            If _concepto IsNot Nothing Then
                bChecked = False
                For Each eConApuTip As ConceptoApunteTipoEntity In _concepto.GetMultiConceptoApunteTipo(False)
                    If eConApuTip.IdapunteTipo = oTipoApunte.IdapunteTipo Then
                        bChecked = True
                        Exit For
                    End If
                Next
            Else 'Caso que estamos agregar un nuevo concepto
                bChecked = True
            End If

            ' The item is keyed by the type's language-text id and shows the translated text. It
            ' carries IdapunteTipo as its ItemID, which Agregar and Editar read back, and keeps
            ' the entity itself as the last argument.
            Me.cbcTipoConcepto.AgregarItem(oTipoApunte.IdidiomaApunteTipo, SoporteDeIdiomas.TomarTexto(oTipoApunte.IdidiomaApunteTipo), oTipoApunte.IdapunteTipo, bChecked, oTipoApunte)
        Next

        Me.cbcTipoConcepto.EndUpdate()
    End Sub

    ''' <summary>
    ''' Passing -1 means no group was requested. Items matching the requested id, or without one the
    ''' concept's own group, record their index for selection.
    ''' </summary>
    Private Sub InicializarConceptosGrupos(Optional ByVal iIDConceptosGrupo As Integer = -1)
        Dim oConceptoGrupoColeccion As ConceptoGrupoCollection = Nothing
        Dim oConceptoGrupo As ConceptoGrupoEntity = Nothing
        Dim iIndexSelected As Integer = -1
        Dim bEncontroIDIdioma As Boolean = False

        Me.cboConceptoGrupo.BeginUpdate()
        Me.cboConceptoGrupo.Clear()

        ' Only groups of the currently selected company are listed.
        oConceptoGrupoColeccion = SoporteConceptos.ObtenerConceptosGrupo(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa)
        For Each oConceptoGrupo In oConceptoGrupoColeccion
            'Llenamos los valores
            If iIDConceptosGrupo >= 0 And oConceptoGrupo.IdconceptoGrupo = iIDConceptosGrupo Then
                iIndexSelected = cboConceptoGrupo.AgregarItem(New SimpleItem(-1, oConceptoGrupo.NombreConceptoGrupo, oConceptoGrupo.IdconceptoGrupo))
            Else
                If _concepto IsNot Nothing Then
                    If oConceptoGrupo.IdconceptoGrupo = _concepto.IdconceptoGrupo AndAlso iIDConceptosGrupo < 0 Then
                        iIndexSelected = cboConceptoGrupo.AgregarItem(New SimpleItem(-1, oConceptoGrupo.NombreConceptoGrupo, oConceptoGrupo.IdconceptoGrupo))
                    Else
                        cboConceptoGrupo.AgregarItem(New SimpleItem(-1, oConceptoGrupo.NombreConceptoGrupo, oConceptoGrupo.IdconceptoGrupo))
                    End If
                Else
                    cboConceptoGrupo.AgregarItem(New SimpleItem(-1, oConceptoGrupo.NombreConceptoGrupo, oConceptoGrupo.IdconceptoGrupo))
                End If
            End If
        Next

        Me.cboConceptoGrupo.EndUpdate()

        ' Selection is applied after EndUpdate. If no item matched, nothing is selected and the
        ' combo stays in its cleared state.
        If iIndexSelected >= 0 Then
            Me.cboConceptoGrupo.SelectedIndex = iIndexSelected
        End If
    End Sub

    Private Sub _btnAgregarGrupoOnButtonClicked(ByVal sender As MimeNix.GTBoton)
        Dim frmCOGAd As frmConceptosGrupoAgregar = Nothing


        'Agregamos el Grupo de Conceptos
        frmCOGAd = New frmConceptosGrupoAgregar
        frmCOGAd.ShowDialog(Me)

        ' The list is refilled only when the dialog returns OK, and then with the new group's id
        ' so that it becomes the selection.
        If frmCOGAd.ResultadoDePantalla = enResultadoDePantalla.OK Then
            'El usuario Agrego un nuevo Grupo, volvemos a inicializar y lo seleccionamos
            InicializarConceptosGrupos(frmCOGAd.ConceptoGrupo.IdconceptoGrupo)
        End If

        ' The dialog is hidden and disposed whatever its result was.
        frmCOGAd.Hide()
        frmCOGAd.Dispose()
        frmCOGAd = Nothing
    End Sub

    ''' <summary>
    ''' After a successful Agregar this returns the newly built entity rather than Nothing.
    ''' </summary>
    Public ReadOnly Property Concepto() As CysaTo.EntityClasses.ConceptoEntity
        Get
            Return _concepto
        End Get
    End Property
#End Region

#Region "Aqui se programa el comportamiento de la Pantalla"
    Protected Overrides Sub OpcionSelected(ByVal iNroDeOpcion As Integer)

        ' Option 1 is the logs button (F7) added in InicializarPantalla.
        Select Case iNroDeOpcion
            Case 1
                'Logs
                ManejarVisualizarLogs()
        End Select

    End Sub

    Private Sub ManejarVisualizarLogs()
        Dim frmLiW As frmLogsVisualizar = Nothing

        ' The viewer is opened for the concept change-log area, using the id of the concept being
        ' shown.
        frmLiW = New frmLogsVisualizar(enDBChangeLogArea.Concepto, _concepto.Idconcepto, True)
        frmLiW.ShowDialog(Me)
        frmLiW.Dispose()
    End Sub

    Protected Overrides Function Validar() As Boolean
        Dim bValido As Boolean = True
        Dim bAlreadyExist As Boolean = False
        Dim oEmpresa As EmpresaSeleccionada = Nothing
        Dim strMsjValidacionNombreUnico As String = String.Empty
        Dim itemConceptoGrupo As SimpleItem = Nothing
        Dim enRPTA As enResultadoDePantalla = enResultadoDePantalla.Nada
        Dim iNroApuntesPorConcepto As Integer = -1
        Dim iNroPlanesPorConcepto As Integer = -1


        ' View mode changes nothing, so it always passes.
        If Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Visualizar Then
            Return True
        End If

        'Primer Nivel de Validacion
        bValido = MyBase.CampoValidacionValidarPrimerNivel

        oEmpresa = SistemaPreferencias.EmpresaSeleccionada
        'Hacemos la Verificacion si existe o no
        If MyBase.CampoValidacionPassedValidacion(Me.txtNombreConcepto) And MyBase.CampoValidacionPassedValidacion(Me.cboConceptoGrupo) AndAlso _
           Me.txtNombreConcepto.Text.Trim.Length > 0 Then

            If ModoPantalla = IBackgroundSkinBase.enModoPantalla.Agregar Then
                ' In edit mode, the concept's own id is also passed, so the record being edited is
                ' compared against the other concepts. A False result is treated as a name clash
                ' below.
                bAlreadyExist = SoporteConceptos.VerificaConceptoNombreUnico(Me.txtNombreConcepto.Text.Trim, oEmpresa.Empresa.Idempresa, Me.cboConceptoGrupo.SelectedItem.ItemID)
            Else
                bAlreadyExist = SoporteConceptos.VerificaConceptoNombreUnico(Me.txtNombreConcepto.Text.Trim, oEmpresa.Empresa.Idempresa, Me.cboConceptoGrupo.SelectedItem.ItemID, _concepto.Idconcepto)
            End If

            If bAlreadyExist = False Then
                MyBase.CampoValidacionSetError(Me.txtNombreConcepto, SoporteDeIdiomas.TomarTextoConArgs(33600, Me.txtNombreConcepto.Text.Trim))
                bValido = False
            End If
        End If

        'Validamos el caso de Edicion que si sobrescribio el concepto, y si existe Apuntes en el planMasterTarea
        If Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Editar AndAlso _
           (MyBase.CampoValidacionPassedValidacion(Me.txtNombreConcepto) And MyBase.CampoValidacionPassedValidacion(Me.cboConceptoGrupo)) Then

            strMsjValidacionNombreUnico = Me.cboConceptoGrupo.SelectedItem.NombreItem & ": " & Me.txtNombreConcepto.Text.Trim
            ' Only a change to the combined "Group: Name" text matters, and the comparison ignores
            ' case. For example, renaming "Viajes: Taxi" to "viajes: taxi" does not trigger the
            ' apunte check.
            If strMsjValidacionNombreUnico.ToLower <> _strConceptoNombreOriginal.ToLower Then
                ' The last two arguments are filled with the number of apuntes and plans that use
                ' the original name. The overwrite decision is only needed when their sum is
                ' positive.
                SoporteConceptos.CalcularNroApuntesYplanPorConcepto(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, _strConceptoNombreOriginal, iNroApuntesPorConcepto, iNroPlanesPorConcepto)

                'Hay que activar la Validacion
                If iNroApuntesPorConcepto + iNroPlanesPorConcepto > 0 Then
                    'Consultamos al Usuario
                    If SistemaPreferencias.EmpresaSeleccionada.ParametroConceptoPermiteLibreTexto Then
                        'Es comentario libre
                        'Consultamos
                        enRPTA = AyudaPantalla.MostrarMensajeModal(Me, Me.Header, SoporteDeIdiomas.TomarTexto(27600), frmMsgBox.enMsgBoxTipo.Advertencia, frmMsgBox.enMsgBoxBotones.SiNoCancelar)
                        ' Cancel fails validation and keeps the form open. Yes sets the overwrite
                        ' flag and No clears it, and in both cases the rename goes ahead.
                        Select Case enRPTA
                            Case enResultadoDePantalla.Cancel
                                bValido = False
                            Case Else
                                _bSobreEscribirApunteConcepto = enRPTA = enResultadoDePantalla.Si
                        End Select
                    Else
                        'NO ES Comentario libre: la mejor opcion de solucionar es sobre-escribir.
                        _bSobreEscribirApunteConcepto = True
                    End If
                End If
            End If


        End If

        Return bValido
    End Function

    Protected Overrides Function Aceptar() As Boolean
        Dim bAceptar As Boolean = True

        ' View mode matches neither case, so bAceptar stays True.
        Select Case ModoPantalla
            Case IBackgroundSkinBase.enModoPantalla.Agregar
                bAceptar = Agregar()
            Case IBackgroundSkinBase.enModoPantalla.Editar
                bAceptar = Editar()
        End Select

        If bAceptar = True Then
            ' The change log is written only after a successful save. By then _concepto refers to
            ' the added or edited entity.
            MyBase.CampoValidacionManejarChangeLog(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, _concepto.Idconcepto, enDBChangeLogArea.Concepto)
        End If

        Return bAceptar
    End Function

    Private Function Agregar() As Boolean
        Dim bAceptar As Boolean = True
        Dim stItemCheck As RalvoNia.SimpleItemCheckList = Nothing
        Dim oCnpTip As CysaTo.EntityClasses.ConceptoApunteTipoEntity = Nothing
        Dim strMensajeError As String = String.Empty

        'Creamos el nuevo Concepto apartir de los valores que seleccionamos
        _concepto = New CysaTo.EntityClasses.ConceptoEntity

        'Activo
        _concepto.EsActivoConcepto = Me.uceActivo.Checked
        _concepto.NombreConcepto = Me.txtNombreConcepto.Text.Trim
        _concepto.IdconceptoGrupo = Me.cboConceptoGrupo.SelectedItem.ItemID
        _concepto.NotasConcepto = Me.txtNotas.Text.Trim

        'Aqui cargamos la coleccion de ConceptoApunteTipo
        For Each stItemCheck In Me.cbcTipoConcepto.CheckedItems
            oCnpTip = _concepto.GetMultiConceptoApunteTipo(False).AddNew()
            oCnpTip.IdapunteTipo = stItemCheck.ItemID
        Next

        Try
            SoporteConceptos.AgregarConcepto(_concepto)
            bAceptar = True
        Catch ex As Exception
            'Preparamos el error 
            strMensajeError = Environment.NewLine & Environment.NewLine & DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            AyudaPantalla.MostrarMensajeModal(Me, Me.Header, SoporteDeIdiomas.TomarTextoConArgs(16006, strMensajeError), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK)
            bAceptar = False
        End Try

        Return bAceptar
    End Function

    Private Function Editar() As Boolean
        Dim bAceptar As Boolean = False
        Dim oConcepto As ConceptoEntity = Nothing
        Dim stItemCheck As SimpleItemCheckList = Nothing
        Dim strMensajeError As String = String.Empty
        Dim concepTipoIdList As List(Of Integer) = Nothing

        ' Editing needs the entity that was passed to the constructor. Without one the save is
        ' skipped and False is returned.
        If _concepto IsNot Nothing Then
            ' The fields are written into _concepto before the save, so the entity holds the
            ' edited values even when EditarConcepto throws.
            _concepto.EsActivoConcepto = Me.uceActivo.Checked
            _concepto.NombreConcepto = Me.txtNombreConcepto.Text.Trim
            _concepto.IdconceptoGrupo = Me.cboConceptoGrupo.SelectedItem.ItemID
            _concepto.NotasConcepto = Me.txtNotas.Text.Trim
            ' Edit mode passes the checked type ids as a plain list rather than rebuilding the
            ' entity's child collection the way Agregar does.
            concepTipoIdList = cbcTipoConcepto.CheckedItemsComoIdList

            Try
                ' This uses the overwrite decision recorded by Validar and the original "Group:
                ' Name" text captured in the constructor.
                SoporteConceptos.EditarConcepto(_concepto, concepTipoIdList, _bSobreEscribirApunteConcepto, _strConceptoNombreOriginal)
                bAceptar = True
            Catch ex As Exception
                'Preparamos el error 
                strMensajeError = Environment.NewLine & Environment.NewLine & DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
                ' Uses language text 16007 for the edit failure, and otherwise reports the error
                ' the same way as Agregar.
                AyudaPantalla.MostrarMensajeModal(Me, Me.Header, SoporteDeIdiomas.TomarTextoConArgs(16007, strMensajeError), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK)
                bAceptar = False
            End Try
        Else
            bAceptar = False
        End If

        Return bAceptar
    End Function
#End Region

End Class
