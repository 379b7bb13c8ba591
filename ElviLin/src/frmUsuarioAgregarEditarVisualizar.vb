' Provides a dialog for adding, editing or viewing one user: initials, full name, language,
' password with confirmation, email, notes, user groups and companies. Both constructors store the
' screen mode, and for edit or view the user entity. They then run the Inicializar steps in a
' fixed order that styles, positions, titles and fills the controls and registers field validators
' unless the mode is view-only. Validar, an override of the base form, runs the registered checks
' and then uniqueness, password, email and several group and company administrator rules,
' collecting every failure instead of stopping at the first. Aceptar copies the fields into the
' entity through Agregar or Editar, saves it through SoporteUsuarios and writes a change-log entry
' on success. It also leaves the entity and three change flags in fields that the calling screen
' reads through public properties.
Imports MitaVo
Imports TelsaTra
Imports QuameDor
Imports CysaTo
Imports CysaTo.EntityClasses
Imports CysaTo.CollectionClasses
Imports GTAccesoCapaDatosSoporte
Imports DorraVik
Imports AlroVio
Imports RalvoNia

Public Class frmUsuarioAgregarEditarVisualizar
    Inherits frmBase


    'Para editar/visualizar
    Private _usuario As UsuarioEntity = Nothing
    ''' <summary>
    ''' Set at the end of Agregar and Editar, whether or not saving succeeded, and exposed read-only
    ''' through GrupoUsuarioCambiar.
    ''' </summary>
    Private _bGrupoUsuarioCambiar As Boolean = False
    ''' <summary>
    ''' Set alongside the group flag and exposed through IdiomaCambiar.
    ''' </summary>
    Private _bIdiomaCambiar As Boolean = False
    ''' <summary>
    ''' Only Editar assigns this one; after adding it stays False even when companies were checked.
    ''' </summary>
    Private _bEmpresasCambiar As Boolean = False

#Region " Inicio "
    ''' <summary>
    ''' Used for adding: _usuario stays Nothing, so every text field starts empty, no language is
    ''' preselected and the group and company lists start unchecked.
    ''' </summary>
    Public Sub New(ByVal modoDePantalla As IBackgroundSkinBase.enModoPantalla)

        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

        'usado para agregar
        ModoPantalla = modoDePantalla

        ' The order matters: InicializarPantalla creates PantallaBackgroundPaint, which the
        ' position and title steps read. InicializarControlesPresentacionVisual sets
        ' txtNotas.Height before InicializarControlesPosicion uses it to size the form.
        InicializarPantalla()
        InicializarControlesPresentacionVisual()
        InicializarControlesPosicion()
        InicializarEventosDePantalla()
        InicializarControles()
        InicializarCamposTitulos()
        InicializarValidacion()
        EsInitializado = True
    End Sub
    ''' <summary>
    ''' Used for editing or viewing an existing user, or for adding based on one, as the comment
    ''' below says.
    ''' </summary>
    Public Sub New(ByVal modoDePantalla As IBackgroundSkinBase.enModoPantalla, ByVal usuarioAEditar As UsuarioEntity)

        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

        'usado para editar/visualizar o agregar usuarios basados enuno ya existente
        ModoPantalla = modoDePantalla
        ' Assigned before the Inicializar steps because InicializarIdiomas,
        ' InicializarGruposDeUsuarios, InicializarEmpresas and InicializarVarias all read it to
        ' preselect choices and fill the fields.
        _usuario = usuarioAEditar

        InicializarPantalla()
        InicializarControlesPresentacionVisual()
        InicializarControlesPosicion()
        InicializarEventosDePantalla()
        InicializarControles()
        InicializarCamposTitulos()
        InicializarValidacion()
        EsInitializado = True
    End Sub
    ''' <summary>
    ''' Fixes the form size and close behaviour, then picks the localized header, header image and
    ''' icon by mode; a mode outside the three cases keeps whatever the base form already had.
    ''' </summary>
    Private Sub InicializarPantalla()
        PermiteCambiarTamano = False
        PermiteCerrar = True

        PantallaBackgroundPaint = New BackgroundSkinPantellaStandard()

        Select Case ModoPantalla
            Case IBackgroundSkinBase.enModoPantalla.Agregar
                Me.Header = SoporteDeIdiomas.TomarTexto(74200)
                Me.HeaderImage = My.Resources.UsuarioAgregar_48x48
                Me.Icon = My.Resources.UsuarioAgregar

            Case IBackgroundSkinBase.enModoPantalla.Editar
                Me.Header = SoporteDeIdiomas.TomarTexto(74202)
                Me.HeaderImage = My.Resources.UsuarioEditar_48x48
                Me.Icon = My.Resources.UsuarioEditar

            Case IBackgroundSkinBase.enModoPantalla.Visualizar
                Me.Header = SoporteDeIdiomas.TomarTexto(74204)
                Me.HeaderImage = My.Resources.UsuarioVisualizar_48x48
                Me.Icon = My.Resources.UsuarioVisualizar
        End Select

        ' The logs button is offered only in edit or view mode and only when the connected user
        ' holds the log-viewing permission; ManejarVisualizarLogs reads _usuario.Idusuario, which
        ' ties it to those modes.
        If (ModoPantalla = IBackgroundSkinBase.enModoPantalla.Editar Or ModoPantalla = IBackgroundSkinBase.enModoPantalla.Visualizar) And SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.VisualizarLogsDeUsuario) Then
            SetButtonOpcion1Visible(True, My.Resources.LogsLista_24x24, Nothing, SoporteDeIdiomas.TomarTexto(75000), Keys.F7)
        End If
    End Sub
    ''' <summary>
    ''' Applies the shared font schema to every input control. Text boxes take Height, while the
    ''' combo controls take HeightFixed plus an ItemHeight for their list rows.
    ''' </summary>
    Private Sub InicializarControlesPresentacionVisual()
        Dim fuenteAppCPV As Font = Nothing
        Dim heightAppCPV As Int32 = -1
        Dim MultilineHeight As Int32 = -1
        Dim itemHeight As Int32 = -1

        fuenteAppCPV = SchemaFuente.FuenteCamposContenido
        heightAppCPV = SchemaFuente.CampoTamano
        MultilineHeight = SchemaFuente.CamposContenidoTextoTamano
        itemHeight = SchemaFuente.CampoTamanoItem

        txtIniciales.Font = fuenteAppCPV
        cboIdiomas.Font = fuenteAppCPV
        txtContrasena.Font = fuenteAppCPV
        txtConfirmacionContrasena.Font = fuenteAppCPV
        txtEmail.Font = fuenteAppCPV
        txtNombreCompleto.Font = fuenteAppCPV
        cbcGrupoUsuario.Font = fuenteAppCPV
        cbcEmpresas.Font = fuenteAppCPV
        txtNotas.Font = fuenteAppCPV

        txtIniciales.Height = heightAppCPV
        cboIdiomas.HeightFixed = heightAppCPV
        txtContrasena.Height = heightAppCPV
        txtConfirmacionContrasena.Height = heightAppCPV
        txtEmail.Height = heightAppCPV
        txtNombreCompleto.Height = heightAppCPV
        cbcGrupoUsuario.HeightFixed = heightAppCPV
        cbcEmpresas.HeightFixed = heightAppCPV

        ' Notes get three text lines of height above size 12 and four lines otherwise, plus 8; for
        ' example 16 gives 8 + 48 = 56, 12 gives 8 + 48 = 56 as well, and 10 gives 8 + 40 = 48.
        If MultilineHeight > 12 Then
            txtNotas.Height = 8 + (MultilineHeight * 3)
        Else
            txtNotas.Height = 8 + (MultilineHeight * 4)
        End If

        cboIdiomas.ItemHeight = itemHeight
        cbcGrupoUsuario.ItemHeight = itemHeight
        cbcEmpresas.ItemHeight = itemHeight
    End Sub
    ''' <summary>
    ''' Lays out a fixed grid. Row 0 holds initials then full name, row 1 holds language, password,
    ''' confirmation and email, and rows 2 to 4 hold groups, companies and notes, each as wide as
    ''' the whole first row. The form size is then derived from the last row.
    ''' </summary>
    Private Sub InicializarControlesPosicion()
        Dim topApp As Int32 = -1
        Dim leftApp As Int32 = -1
        Dim incrleftApp As Int32 = -1
        Dim incrtopApp As Int32 = -1
        Dim heightBotonApp As Int32 = -1
        Dim esReadOnlyApp As Boolean = False
        Dim widthCampoApp As Int32 = 0

        ' Base width for one field; the two password boxes use 175 - 65 = 110 and email uses 175 *
        ' 1.5 = 262.5, which Convert.ToInt32 rounds to the even value 262.
        widthCampoApp = 175
        ' The first row starts below the header line and border plus the title font size, leaving
        ' room for the title that InicializarCamposTitulos draws above each field.
        topApp = PantallaBackgroundPaint.CabeceraLineaTope + SchemaFuente.PantallaBorde + SchemaFuente.CamposTitulosFuenteTamano
        leftApp = SchemaFuente.PantallaBorde
        incrleftApp = SchemaFuente.PantallaControlesIncrHorz
        incrtopApp = SchemaFuente.CampoIncrementoVerticalConCabecera
        heightBotonApp = SchemaFuente.BotoneHeight

        ' True in add and edit mode and assigned to Enabled below, so in view mode every input
        ' control is disabled.
        esReadOnlyApp = (ModoPantalla = IBackgroundSkinBase.enModoPantalla.Agregar Or ModoPantalla = IBackgroundSkinBase.enModoPantalla.Editar)

        txtIniciales.Top = topApp
        txtIniciales.Left = leftApp * 2
        txtIniciales.Width = 60
        txtIniciales.Enabled = esReadOnlyApp
        txtIniciales.MaxLength = 3

        cboIdiomas.Top = topApp + incrtopApp
        cboIdiomas.Left = leftApp * 2
        cboIdiomas.Width = widthCampoApp
        cboIdiomas.Enabled = esReadOnlyApp

        txtContrasena.Top = topApp + incrtopApp
        txtContrasena.Left = cboIdiomas.Left + cboIdiomas.Width + incrleftApp
        txtContrasena.Width = widthCampoApp - 65
        txtContrasena.Enabled = esReadOnlyApp

        txtConfirmacionContrasena.Top = topApp + incrtopApp
        txtConfirmacionContrasena.Left = txtContrasena.Left + txtContrasena.Width + incrleftApp
        txtConfirmacionContrasena.Width = widthCampoApp - 65
        txtConfirmacionContrasena.Enabled = esReadOnlyApp

        txtEmail.Top = topApp + incrtopApp
        txtEmail.Left = txtConfirmacionContrasena.Left + txtConfirmacionContrasena.Width + incrleftApp
        txtEmail.Width = Convert.ToInt32(widthCampoApp * 1.5)
        txtEmail.Enabled = esReadOnlyApp

        txtNombreCompleto.Top = topApp
        txtNombreCompleto.Left = txtIniciales.Left + txtIniciales.Width + incrleftApp
        ' Makes the name box's right edge line up with the email box below it: with incrleftApp =
        ' 10 the width is 175 + 110 + 110 + 262 + 20 - 60 = 617, and both right edges land at 2 *
        ' leftApp + 687.
        txtNombreCompleto.Width = cboIdiomas.Width + txtContrasena.Width + txtConfirmacionContrasena.Width + txtEmail.Width + (incrleftApp * 2) - txtIniciales.Width
        txtNombreCompleto.Enabled = esReadOnlyApp

        cbcGrupoUsuario.Top = topApp + (incrtopApp * 2)
        cbcGrupoUsuario.Left = leftApp * 2
        ' Rows 2 to 4 span initials, gap and name, which is the full first-row width (60 + 10 +
        ' 617 = 687 in the example above).
        cbcGrupoUsuario.Width = txtIniciales.Width + incrleftApp + txtNombreCompleto.Width
        cbcGrupoUsuario.Enabled = esReadOnlyApp

        cbcEmpresas.Top = topApp + (incrtopApp * 3)
        cbcEmpresas.Left = leftApp * 2
        cbcEmpresas.Width = txtIniciales.Width + incrleftApp + txtNombreCompleto.Width
        cbcEmpresas.Enabled = esReadOnlyApp

        txtNotas.Top = topApp + (incrtopApp * 4)
        txtNotas.Left = leftApp * 2
        txtNotas.Width = txtIniciales.Width + incrleftApp + txtNombreCompleto.Width
        txtNotas.Enabled = esReadOnlyApp

        ' Width is the 687-wide content from the example plus 4 * leftApp; content starts at 2 *
        ' leftApp, so the same margin remains on the right. Height adds the button height and 3 *
        ' leftApp below the notes box.
        Me.Width = leftApp * 4 + incrleftApp + txtIniciales.Width + txtNombreCompleto.Width
        Me.Height = txtNotas.Top + txtNotas.Height + heightBotonApp + leftApp * 3
    End Sub
    ''' <summary>
    ''' Registers each field's localized title with the skin. The third argument is True for
    ''' initials, name, language, groups and companies, and False for the two passwords, email and
    ''' notes.
    ''' </summary>
    Private Sub InicializarCamposTitulos()
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(txtIniciales, SoporteDeIdiomas.TomarTexto(12033), True)
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(txtNombreCompleto, SoporteDeIdiomas.TomarTexto(12045), True)
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(cboIdiomas, SoporteDeIdiomas.TomarTexto(12013), True)
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(txtContrasena, SoporteDeIdiomas.TomarTexto(12022), False)
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(txtConfirmacionContrasena, SoporteDeIdiomas.TomarTexto(12046), False)
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(txtEmail, SoporteDeIdiomas.TomarTexto(12034), False)
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(cbcGrupoUsuario, SoporteDeIdiomas.TomarTexto(74400), True)
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(cbcEmpresas, SoporteDeIdiomas.TomarTexto(10018), True)
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(txtNotas, SoporteDeIdiomas.TomarTexto(12014), False)
    End Sub
    ''' <summary>
    ''' View mode registers no validators, and Validar also returns early in that mode. Each
    ''' validator shares errProveedor and gets the same numeric text key as its field's title.
    ''' </summary>
    Private Sub InicializarValidacion()
        If ModoPantalla <> IBackgroundSkinBase.enModoPantalla.Visualizar Then
            CampoValidacionAgregar(New CampoValidacionTextBox(Me, errProveedor, CampoValidacionBase.enValidacionTipo.Requerido, txtIniciales, 12033, True, 5), True)
            CampoValidacionAgregar(New CampoValidacionTextBox(Me, errProveedor, CampoValidacionBase.enValidacionTipo.Requerido, txtNombreCompleto, 12045, True, 49), True)
            CampoValidacionAgregar(New CampoValidacionComboBoxDropDownList(Me, errProveedor, cboIdiomas, 12013, (ModoPantalla = IBackgroundSkinBase.enModoPantalla.Agregar), True), True)
            CampoValidacionAgregar(New CampoValidacionTextBox(Me, errProveedor, CampoValidacionBase.enValidacionTipo.Requerido, txtContrasena, 12022, False, 12), True)
            CampoValidacionAgregar(New CampoValidacionTextBox(Me, errProveedor, CampoValidacionBase.enValidacionTipo.Requerido, txtConfirmacionContrasena, 12046, False, 12), True)
            CampoValidacionAgregar(New CampoValidacionTextBox(Me, errProveedor, CampoValidacionBase.enValidacionTipo.Requerido, txtEmail, 12034, False, 49), True)
            CampoValidacionAgregar(New CampoValidacionComboBoxCheck(Me, errProveedor, cbcGrupoUsuario, 74400, True), True)
            CampoValidacionAgregar(New CampoValidacionComboBoxCheck(Me, errProveedor, cbcEmpresas, 10018, True), True)
            CampoValidacionAgregar(New CampoValidacionTextBoxMultiline(Me, errProveedor, CampoValidacionBase.enValidacionTipo.Requerido, txtNotas, 12014, False, 249), True)
        End If
    End Sub

    ''' <summary>
    ''' Has no body; the constructors still call it between positioning and filling the controls.
    ''' </summary>
    Private Sub InicializarEventosDePantalla()

    End Sub
    ''' <summary>
    ''' Fills the three lists before InicializarVarias fills the text fields; each list step reads
    ''' _usuario to preselect the user's current choices.
    ''' </summary>
    Private Sub InicializarControles()
        InicializarIdiomas()
        InicializarGruposDeUsuarios()
        InicializarEmpresas()
        InicializarVarias()
    End Sub
    ''' <summary>
    ''' Adds every available language, shown by native name with its LCID as item id and the
    ''' IdiomaInfo as tag. It remembers the index returned for the one whose KeyIdioma equals the
    ''' user's stored language.
    ''' </summary>
    Private Sub InicializarIdiomas()
        Dim idiomaPrimeroSeleccionar As IdiomaInfo = Nothing
        Dim keyIdiomaUsuario As String = String.Empty
        Dim indiceIdiomaSeleccionado As Int32 = -1
        Dim idiomas As List(Of IdiomaInfo)

        If Not _usuario Is Nothing Then
            keyIdiomaUsuario = _usuario.IdiomaUsuario
        End If

        idiomas = SoporteDeIdiomas.TomarIdiomasDisponibles()
        cboIdiomas.BeginUpdate()
        cboIdiomas.Clear()
        For Each idiomaPrimeroSeleccionar In idiomas
            If keyIdiomaUsuario = idiomaPrimeroSeleccionar.KeyIdioma Then
                indiceIdiomaSeleccionado = cboIdiomas.AgregarItem(New SimpleItem(-1, idiomaPrimeroSeleccionar.NombreNativoDeIdioma, idiomaPrimeroSeleccionar.LCID, idiomaPrimeroSeleccionar))
            Else
                cboIdiomas.AgregarItem(New SimpleItem(-1, idiomaPrimeroSeleccionar.NombreNativoDeIdioma, idiomaPrimeroSeleccionar.LCID, idiomaPrimeroSeleccionar))
            End If
        Next
        cboIdiomas.EndUpdate()
        ' If no language matched the user's key, the index stays -1 and the combo shows no
        ' selection.
        cboIdiomas.SelectedIndex = indiceIdiomaSeleccionado
    End Sub
    ''' <summary>
    ''' Lists every group from SoporteGrupodeUsuarios and checks those already linked to the user.
    ''' The group entity is kept as ItemTag because Validar and Editar cast it back.
    ''' </summary>
    Private Sub InicializarGruposDeUsuarios()
        Dim usuarioGruposColl As UsuarioGrupoCollection = Nothing

        Dim usuarioGrupoPukka As UsuarioGrupoEntity = Nothing

        Dim usuarioGrupoEsSeleccionado As Boolean = False

        cbcGrupoUsuario.NingunItemSeleccionadoText = "(" & SoporteDeIdiomas.TomarTexto(17002) & ")"
        cbcGrupoUsuario.NroItemsMostrar = 6

        cbcGrupoUsuario.BeginUpdate()
        cbcGrupoUsuario.Clear()
        ' Groups get no select-all entry, unlike the company list below.
        cbcGrupoUsuario.ItemTodosMostrar = False
        usuarioGruposColl = SoporteGrupodeUsuarios.ObtenerUsuarioGrupos(False)

        For Each usuarioGrupoPukka In usuarioGruposColl
            If Not _usuario Is Nothing Then
                ' Preselection uses Contains on the user's groups reached through the link table,
                ' recomputed for every group in the list.
                usuarioGrupoEsSeleccionado = _usuario.GetMultiUsuarioGrupoCollectionViaUsuarioUsuarioGrupo(False).Contains(usuarioGrupoPukka)
            Else
                usuarioGrupoEsSeleccionado = False
            End If
            cbcGrupoUsuario.AgregarItem(-1, usuarioGrupoPukka.NombreUsuarioGrupo, usuarioGrupoPukka.IdusuarioGrupo, usuarioGrupoEsSeleccionado, usuarioGrupoPukka)
        Next
        cbcGrupoUsuario.EndUpdate()
    End Sub
    ''' <summary>
    ''' Builds the company check list with a bracketed select-all entry and checks the companies
    ''' already linked to the user.
    ''' </summary>
    Private Sub InicializarEmpresas()
        Dim empresaColl As EmpresaCollection = Nothing

        Dim empresaPukka As EmpresaEntity = Nothing

        Dim empresaEsSeleccionado As Boolean = False


        cbcEmpresas.NingunItemSeleccionadoText = "(" & SoporteDeIdiomas.TomarTexto(17002) & ")"
        cbcEmpresas.NroItemsMostrar = 6

        cbcEmpresas.BeginUpdate()
        cbcEmpresas.Clear()
        cbcEmpresas.ItemTodosMostrar = True
        cbcEmpresas.ItemTodosTexto = "[" & SoporteDeIdiomas.TomarTexto(17000) & "]"

        If Not _usuario Is Nothing Then
            ' The user's id, or -1 when adding, goes to ObtenerEmpresas together with False; which
            ' companies come back is decided there.
            empresaColl = GTAccesoCapaDatosSoporte.SoporteEmpresas.ObtenerEmpresas(False, _usuario.Idusuario)
        Else
            empresaColl = GTAccesoCapaDatosSoporte.SoporteEmpresas.ObtenerEmpresas(False, -1)
        End If

        For Each empresaPukka In empresaColl
            If Not _usuario Is Nothing Then
                empresaEsSeleccionado = _usuario.GetMultiEmpresaCollectionViaEmpresaUsuario(False).Contains(empresaPukka)
            Else
                empresaEsSeleccionado = False
            End If
            ' Inactive companies still appear, with the name wrapped in square brackets, so a link
            ' to a disabled company stays visible and keeps its check state.
            If empresaPukka.EsActivoEmpresa Then
                'usado para agregar o para editar cuando la empresa incluida todavia es activa
                cbcEmpresas.AgregarItem(-1, empresaPukka.NombreEmpresa, empresaPukka.Idempresa, empresaEsSeleccionado, empresaPukka)
            Else
                'usado en editar para una empresa inhabilitada ya agregada 
                cbcEmpresas.AgregarItem(-1, "[" & empresaPukka.NombreEmpresa & "]", empresaPukka.Idempresa, empresaEsSeleccionado, empresaPukka)
            End If
        Next
        cbcEmpresas.EndUpdate()
    End Sub
    ''' <summary>
    ''' Copies the user's stored values into the text fields, or empties them when adding.
    ''' </summary>
    Private Sub InicializarVarias()

        If Not _usuario Is Nothing Then
            txtIniciales.Text = _usuario.InicialesUsuario
            txtNombreCompleto.Text = _usuario.NombreUsuario
            txtEmail.Text = _usuario.EmailUsuario
            ' Both password boxes receive the stored password, so an unchanged edit passes the
            ' confirmation comparison in Validar.
            txtContrasena.Text = _usuario.ContrasenaUsuario
            txtConfirmacionContrasena.Text = _usuario.ContrasenaUsuario
            ' Notes are read only when the field is not null, so Trim is never called on a null
            ' value.
            If _usuario.TestCurrentFieldValueForNull(UsuarioFieldIndex.NotasUsuario) Then
                txtNotas.Text = String.Empty
            Else
                txtNotas.Text = _usuario.NotasUsuario.Trim()
            End If
        Else
            txtIniciales.Text = String.Empty
            txtNombreCompleto.Text = String.Empty
            txtEmail.Text = String.Empty
            txtContrasena.Text = String.Empty
            txtContrasena.Text = String.Empty
            txtNotas.Text = String.Empty
        End If
    End Sub

    'Para consumir por la pantalla padre para editar/visualizar
    Public ReadOnly Property Usuario() As UsuarioEntity
        Get
            Return _usuario
        End Get
    End Property
    Public ReadOnly Property GrupoUsuarioCambiar() As Boolean
        Get
            Return _bGrupoUsuarioCambiar
        End Get
    End Property
    Public ReadOnly Property IdiomaCambiar() As Boolean
        Get
            Return _bIdiomaCambiar
        End Get
    End Property
    Public ReadOnly Property EmpresasCambiar() As Boolean
        Get
            Return _bEmpresasCambiar
        End Get
    End Property

#End Region

#Region " Manejo de las opciones del usuario "
    ''' <summary>
    ''' Option 1 is the logs button set up in InicializarPantalla; any other option number does
    ''' nothing here.
    ''' </summary>
    Protected Overrides Sub OpcionSelected(ByVal iNroDeOpcion As Int32)
        Select Case iNroDeOpcion
            Case 1  'Visualizar logs de usuario
                ManejarVisualizarLogs()
        End Select
    End Sub
    ''' <summary>
    ''' Opens the change-log viewer for the Usuarios area and this user's id as a modal child of
    ''' this form, then disposes it once it closes.
    ''' </summary>
    Private Sub ManejarVisualizarLogs()
        Dim frmLogsParaPantallasEntidadActual As frmLogsVisualizar = Nothing

        'preparar la pantalla logs
        frmLogsParaPantallasEntidadActual = New frmLogsVisualizar(enDBChangeLogArea.Usuarios, _usuario.Idusuario, True)

        'Portar la pantalla modal logs
        frmLogsParaPantallasEntidadActual.ShowDialog(Me)

        'liberar
        frmLogsParaPantallasEntidadActual.Dispose()

    End Sub
#End Region

#Region " Aceptacion y validacion "
    ''' <summary>
    ''' Runs the registered field validators first, then layers business rules on top. Each failing
    ''' rule puts an error on its control through CampoValidacionSetError and clears
    ''' permitirAceptarValidacion without returning, so all failing fields are flagged in one pass.
    ''' Each rule runs only when its control passed the first-level check.
    ''' </summary>
    Protected Overrides Function Validar() As Boolean
        Dim permitirAceptarValidacion As Boolean = True
        Dim mantieneUsuarioUnico As Boolean = False

        Dim mantieneEmpresaUnicoAdministrador As Boolean = True
        Dim mantieneABIntergridad As Boolean = False
        Dim mantieneEmpresaCeroSeleccionada As Boolean = False

        Dim esGrupoUsuarioADMYEstaSeleccionado As Boolean = False
        Dim esGrupoUsuarioADMSeleccionado As Boolean = False

        Dim emailSoloDespliegue As String = String.Empty

        Dim usuarioGrupoPukka As UsuarioGrupoEntity = Nothing

        Dim empresaPukka As EmpresaEntity = Nothing
        Dim empresaUsuarioPukka As EmpresaUsuarioEntity = Nothing
        Dim itemChkListAseguraSistemaAdmin As SimpleItemCheckList = Nothing
        Dim usuarioGrupoPermisoPukka As UsuarioPermisoEntity = Nothing


        'En modo visualizar no hay nada que validar
        If ModoPantalla = IBackgroundSkinBase.enModoPantalla.Visualizar Then
            Return True
        End If

        'Validar que campos en validacion array que sea requeridos no esten llenos y atualiza el estado del proveedor de error 
        permitirAceptarValidacion = CampoValidacionValidarPrimerNivel()

        'Logica de aceptacion y desplegar msg de error cuando falla alguna validacion
        'iniciales unico
        If CampoValidacionPassedValidacion(txtIniciales) Then
            If txtIniciales.Text.Trim.Length > 0 Then
                If ModoPantalla = IBackgroundSkinBase.enModoPantalla.Agregar Then
                    ' Initials and full name share one uniqueness routine; it receives -1 as the
                    ' id when adding and the edited user's own id when editing.
                    mantieneUsuarioUnico = SoporteUsuarios.VerificaUsuarioInicialesONombreUnico(txtIniciales.Text.Trim, -1)
                Else
                    mantieneUsuarioUnico = SoporteUsuarios.VerificaUsuarioInicialesONombreUnico(txtIniciales.Text.Trim, _usuario.Idusuario)
                End If
                If Not mantieneUsuarioUnico Then
                    'mensaje de error
                    CampoValidacionSetError(txtIniciales, SoporteDeIdiomas.TomarTextoConArgs(16024, txtIniciales.Text.Trim))
                    permitirAceptarValidacion = False
                End If
            End If
        End If
        'Nombre unico
        If CampoValidacionPassedValidacion(txtNombreCompleto) Then
            If txtNombreCompleto.Text.Trim.Length > 0 Then
                If ModoPantalla = IBackgroundSkinBase.enModoPantalla.Agregar Then
                    mantieneUsuarioUnico = SoporteUsuarios.VerificaUsuarioInicialesONombreUnico(txtNombreCompleto.Text.Trim, -1)
                Else
                    mantieneUsuarioUnico = SoporteUsuarios.VerificaUsuarioInicialesONombreUnico(txtNombreCompleto.Text.Trim, _usuario.Idusuario)
                End If
                If Not mantieneUsuarioUnico Then
                    'mensaje de error
                    CampoValidacionSetError(txtNombreCompleto, SoporteDeIdiomas.TomarTextoConArgs(16023, txtNombreCompleto.Text.Trim))
                    permitirAceptarValidacion = False
                End If
            End If
        End If
        'Confirmacion de constrasena
        If CampoValidacionPassedValidacion(txtContrasena) And CampoValidacionPassedValidacion(txtConfirmacionContrasena) Then
            ' The confirmation is checked only when both password boxes passed their own
            ' validators.
            If txtContrasena.Text <> txtConfirmacionContrasena.Text Then
                'mensaje de error
                CampoValidacionSetError(txtConfirmacionContrasena, SoporteDeIdiomas.TomarTexto(16025))
                permitirAceptarValidacion = False
            End If
        End If
        'Validar Email
        If CampoValidacionPassedValidacion(txtEmail) And txtEmail.Text.Trim.Length > 0 Then
            ' ValidarEmailAddress hands back the text to show through its second argument, and
            ' that text becomes the field error.
            If Not SoporteEmail.ValidarEmailAddress(txtEmail.Text.Trim, emailSoloDespliegue) Then
                'mensaje de error
                CampoValidacionSetError(txtEmail, emailSoloDespliegue)
                permitirAceptarValidacion = False
            End If
        End If

        '{PARA EDITAR} y {ALGOPASO DENTRO DE LA VALIDACION} Solo si esta editando el usuario
        'Asegure que el usuario incluye { TODOS LOS PERMISOS DEL SISTEMA } o { UN GRUPO ADM }
        If CampoValidacionPassedValidacion(cbcGrupoUsuario) AndAlso ModoPantalla = IBackgroundSkinBase.enModoPantalla.Editar Then
            ' Edit-only rule: a checked group counts when its permission count equals
            ' TieneNroOfPermisosSistema. For example, with a count of 40, a checked group holding
            ' 40 permissions satisfies the rule and one holding 39 does not.
            esGrupoUsuarioADMYEstaSeleccionado = False
            'chequear { TODOS LOS PERMISOS DEL SISTEMA }
            For Each itemChkListAseguraSistemaAdmin In cbcGrupoUsuario.CheckedItems
                usuarioGrupoPukka = CType(itemChkListAseguraSistemaAdmin.ItemTag, UsuarioGrupoEntity)
                If usuarioGrupoPukka.GetMultiUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso(False).Count = SoporteUsuarios.TieneNroOfPermisosSistema Then
                    esGrupoUsuarioADMYEstaSeleccionado = True
                    Exit For
                End If
            Next
            'si no tiene permisos del sistema, chequear si el usuario es administrador del sistema
            If Not esGrupoUsuarioADMYEstaSeleccionado Then
                ' Fallback check on the user's id; the group list is flagged only when this also
                ' comes back False.
                esGrupoUsuarioADMSeleccionado = SoporteUsuarios.TieneSistemaAdministrador(_usuario.Idusuario)
                'Si es que el usuario es administrador y ete no tiene grupos de administrador esto no importa porque
                'despues de todo el el es administrador y el esta cubierto por los permisos del sistema para dar 
                'permisos del sistema a los grupos de usuario
                If Not esGrupoUsuarioADMSeleccionado Then
                    'Desplegar ayuda de error
                    CampoValidacionSetError(cbcGrupoUsuario, SoporteDeIdiomas.TomarTexto(75605))
                    permitirAceptarValidacion = False
                End If
            End If
        End If
        'Permitir guardar el usuario si i {CONTROLAMIS EMPRESAS CON ADMINISTARBILIDAD} y {ALGOPASO DENTRO DE LA VALIDACION}
        If CampoValidacionPassedValidacion(cbcGrupoUsuario) AndAlso ModoPantalla = IBackgroundSkinBase.enModoPantalla.Editar Then
            ' Second edit rule, gated on the group list: look through the checked companies for a
            ' link row where this user is marked administrator.
            mantieneABIntergridad = False
            'chequea que esta usuario sea admin de una o mas empresas
            For Each itemChkListAseguraSistemaAdmin In cbcEmpresas.CheckedItems
                empresaPukka = CType(itemChkListAseguraSistemaAdmin.ItemTag, EmpresaEntity)
                ' Scans every user link of the company, so both Exit For statements are needed to
                ' leave both loops at the first match.
                For Each empresaUsuarioPukka In empresaPukka.GetMultiEmpresaUsuario(False)
                    If empresaUsuarioPukka.Idusuario = _usuario.Idusuario And empresaUsuarioPukka.EsEmpresaAdministrador Then
                        mantieneABIntergridad = True
                        Exit For
                    End If
                Next
                If mantieneABIntergridad Then Exit For
            Next
            'Si esto es cierto, chequear si por lo menos admin, admin de las empresas sellecionadas
            If mantieneABIntergridad Then
                ' When the user administers any checked company, at least one checked group must
                ' contain the AdministrarUsuariosDeEmpresas permission; otherwise the group list
                ' gets the error.
                esGrupoUsuarioADMSeleccionado = False
                For Each itemChkListAseguraSistemaAdmin In cbcGrupoUsuario.CheckedItems
                    usuarioGrupoPukka = CType(itemChkListAseguraSistemaAdmin.ItemTag, UsuarioGrupoEntity)
                    For Each usuarioGrupoPermisoPukka In usuarioGrupoPukka.GetMultiUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso(False)
                        If usuarioGrupoPermisoPukka.IdusuarioPermiso = enDBUsuarioPermiso.AdministrarUsuariosDeEmpresas Then
                            esGrupoUsuarioADMSeleccionado = True
                            Exit For
                        End If
                    Next
                    If esGrupoUsuarioADMSeleccionado Then Exit For
                Next
                'Si no tiene permisos de admin en empresas por las empresas admin del usuario
                If Not esGrupoUsuarioADMSeleccionado Then
                    'Desplegar ayuda de error
                    CampoValidacionSetError(cbcGrupoUsuario, SoporteDeIdiomas.TomarTexto(75606))
                    permitirAceptarValidacion = False
                End If
            End If
        End If

        'Permitir guardar el usuario si i {CONTROLAMOS NUESTRA EMPRESA} mientas { ESTA EDITANDO EL USUAIRO ACTIVO } y {ALGOPASO DENTRO DE LA VALIDACION}
        If CampoValidacionPassedValidacion(cbcEmpresas) AndAlso ModoPantalla = IBackgroundSkinBase.enModoPantalla.Editar Then
            ' Applies only when the user being edited is the connected user: the company currently
            ' selected in SistemaPreferencias must stay checked.
            If _usuario.Idusuario = SistemaPreferencias.UsuarioConectado.Usuario.Idusuario Then
                'chequear si que esta usuario tiene a la empresa activa
                For Each itemChkListAseguraSistemaAdmin In cbcEmpresas.CheckedItems
                    empresaPukka = CType(itemChkListAseguraSistemaAdmin.ItemTag, EmpresaEntity)
                    If empresaPukka.Idempresa = SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa Then
                        mantieneEmpresaCeroSeleccionada = True
                        Exit For
                    End If
                Next

                'Si la empresa activa no esta seleccionada
                If Not mantieneEmpresaCeroSeleccionada Then
                    'Desplegar msg de ayuda de error
                    CampoValidacionSetError(cbcEmpresas, SoporteDeIdiomas.TomarTexto(75607))
                    permitirAceptarValidacion = False
                End If
            End If
        End If
        '{GARANTIZAMOS QUE EXISTA AL MENOS UN ADMINISTRADOR DE CADA EMPRESA } y {ALGOPASO DENTRO DE LA VALIDACION}
        If CampoValidacionPassedValidacion(cbcEmpresas) AndAlso ModoPantalla = IBackgroundSkinBase.enModoPantalla.Editar Then
            'Para cada empresa del usurios ver si va a quedar solo sin admins
            'es por que fue des elecciona y estaba por defecto en la BD y es el unico admin de
            'dicha empresa
            For Each empresaPukka In _usuario.GetMultiEmpresaCollectionViaEmpresaUsuario(False)
                ' Here mantieneABIntergridad means the loaded company link has been unchecked. It
                ' starts True for each company and turns False when a checked item carries the
                ' same Idempresa.
                mantieneABIntergridad = True
                'No se esta deseleccionado esta empresa?
                For Each itemChkListAseguraSistemaAdmin In cbcEmpresas.CheckedItems
                    If empresaPukka.Idempresa = CType(itemChkListAseguraSistemaAdmin.ItemTag, EmpresaEntity).Idempresa Then
                        'Esta empresa no esta deseleccionada
                        mantieneABIntergridad = False
                        Exit For
                    End If
                Next
                ' For an unchecked company, look for any other user marked administrator of it. If
                ' none is found, the error names that company and the outer loop stops, so only
                ' the first such company is reported.
                If mantieneABIntergridad Then
                    'Esta empresa fue deseleccionada
                    mantieneEmpresaUnicoAdministrador = True
                    'Buscar otro administrador de la empresa distinto de este usuario
                    For Each empresaUsuarioPukka In empresaPukka.GetMultiEmpresaUsuario(False)
                        If (Not empresaUsuarioPukka.Idusuario = _usuario.Idusuario) And empresaUsuarioPukka.EsEmpresaAdministrador Then
                            mantieneEmpresaUnicoAdministrador = False
                            Exit For
                        End If
                    Next
                    If mantieneEmpresaUnicoAdministrador Then
                        'Desplegar mensaje de error
                        CampoValidacionSetError(cbcEmpresas, SoporteDeIdiomas.TomarTextoConArgs(75602, empresaPukka.NombreEmpresa))
                        permitirAceptarValidacion = False
                        Exit For
                    End If
                End If
            Next
        End If
        Return permitirAceptarValidacion
    End Function
    ''' <summary>
    ''' Dispatches by mode. In view mode neither branch runs and the result stays True, so the
    ''' change-log call below also runs for view mode. After a failed add or edit it is skipped.
    ''' </summary>
    Protected Overrides Function Aceptar() As Boolean
        Dim esPantallaAceptada As Boolean = True

        Select Case ModoPantalla
            Case IBackgroundSkinBase.enModoPantalla.Agregar
                esPantallaAceptada = Agregar()
            Case IBackgroundSkinBase.enModoPantalla.Editar
                esPantallaAceptada = Editar()
        End Select

        If esPantallaAceptada Then
            CampoValidacionManejarChangeLog(-1, _usuario.Idusuario, enDBChangeLogArea.Usuarios, "")
        End If

        Return esPantallaAceptada
    End Function

    ''' <summary>
    ''' Builds a new UsuarioEntity from the trimmed field values, replacing _usuario. It attaches
    ''' link rows for every checked group and company before one AgregarUsuario call.
    ''' </summary>
    Private Function Agregar() As Boolean
        Dim esPantallaAceptadaFun As Boolean = False
        Dim empresaUsuarioLocal As EmpresaUsuarioEntity = Nothing
        Dim usuarioGrupoLocal As SimpleItemCheckList = Nothing
        Dim empresaLocal As SimpleItemCheckList = Nothing
        Dim dispararMsgModalPantalla As String = String.Empty

        _usuario = New UsuarioEntity
        _usuario.InicialesUsuario = txtIniciales.Text.Trim
        _usuario.NombreUsuario = txtNombreCompleto.Text.Trim
        _usuario.EmailUsuario = txtEmail.Text.Trim
        ' The language key comes from the IdiomaInfo that InicializarIdiomas stored as the
        ' selected item's tag.
        _usuario.IdiomaUsuario = CType(cboIdiomas.SelectedItem.ItemTag, IdiomaInfo).KeyIdioma
        _usuario.ContrasenaUsuario = txtContrasena.Text.Trim
        _usuario.NotasUsuario = txtNotas.Text.Trim
        'Poner los grupos para el usuario antes de insertar
        For Each usuarioGrupoLocal In cbcGrupoUsuario.CheckedItems
            ' Each checked group becomes a new link row that carries only the group id taken from
            ' ItemID.
            _usuario.GetMultiUsuarioUsuarioGrupo(False).AddNew().IdusuarioGrupo = usuarioGrupoLocal.ItemID
        Next
        'Poner las empresas para el usuario antes de insertar
        For Each empresaLocal In cbcEmpresas.CheckedItems
            empresaUsuarioLocal = _usuario.GetMultiEmpresaUsuario(False).AddNew()
            empresaUsuarioLocal.Idempresa = empresaLocal.ItemID
            ' New company links created from this screen never carry the company administrator
            ' flag.
            empresaUsuarioLocal.EsEmpresaAdministrador = False
        Next
        Try
            SoporteUsuarios.AgregarUsuario(_usuario)

            esPantallaAceptadaFun = True
        Catch ex As Exception
            ' On failure the innermost exception message, after two line breaks, is inserted into
            ' the localized error text and shown modally. Returning False makes Aceptar skip the
            ' change log.
            dispararMsgModalPantalla = Environment.NewLine & Environment.NewLine & DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            AyudaPantalla.MostrarMensajeModal(Me, Me.Header, SoporteDeIdiomas.TomarTextoConArgs(16006, dispararMsgModalPantalla), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, "", "", "")
            esPantallaAceptadaFun = False
        End Try

        ' Both flags are set to True even when the insert failed.
        _bIdiomaCambiar = True
        _bGrupoUsuarioCambiar = True

        Return esPantallaAceptadaFun
    End Function
    ''' <summary>
    ''' Updates the loaded entity in place, then reconciles its group and company link rows with the
    ''' checked items in two passes each: collect the links no longer checked and remove them, then
    ''' add links for newly checked items. For example, a user linked to groups A and B with B and C
    ''' checked loses A, gains C and keeps B.
    ''' </summary>
    Private Function Editar() As Boolean
        Dim esPantallaAceptadaFun As Boolean = False
        Dim empresaUsuarioLocal As EmpresaUsuarioEntity = Nothing
        Dim listaEmpresaUsuarioPorBorrar As List(Of EmpresaUsuarioEntity) = Nothing
        Dim listaUsuarioUsuarioGrupoPorBorrar As List(Of UsuarioUsuarioGrupoEntity) = Nothing
        Dim esEmpresaLocal As Boolean = False
        Dim esUsuarioGrupoLocal As Boolean = False
        Dim usuarioUsuarioGrupoLocal As SimpleItemCheckList = Nothing
        Dim empresaLocal As SimpleItemCheckList = Nothing
        Dim dispararMsgModalPantalla As String = String.Empty
        Dim usuarioUsuarioGrupoPukka As UsuarioUsuarioGrupoEntity = Nothing
        Dim empresaUsuarioPukka As EmpresaUsuarioEntity = Nothing

        If Not _usuario Is Nothing Then
            _usuario.InicialesUsuario = txtIniciales.Text.Trim
            _usuario.NombreUsuario = txtNombreCompleto.Text.Trim
            _usuario.EmailUsuario = txtEmail.Text.Trim
            _usuario.IdiomaUsuario = CType(cboIdiomas.SelectedItem.ItemTag, IdiomaInfo).KeyIdioma
            _usuario.ContrasenaUsuario = txtContrasena.Text.Trim
            _usuario.NotasUsuario = txtNotas.Text.Trim
            'Traer o quitar los grupos para el usuario antes de insertar
            listaUsuarioUsuarioGrupoPorBorrar = New List(Of UsuarioUsuarioGrupoEntity)
            'Agrega para borrar si la relacion ya no esta seleccionada
            For Each usuarioUsuarioGrupoPukka In _usuario.GetMultiUsuarioUsuarioGrupo(False)
                esUsuarioGrupoLocal = False
                For Each usuarioUsuarioGrupoLocal In cbcGrupoUsuario.CheckedItems
                    If usuarioUsuarioGrupoLocal.ItemID = usuarioUsuarioGrupoPukka.IdusuarioGrupo Then
                        esUsuarioGrupoLocal = True
                        Exit For
                    End If
                Next
                If Not esUsuarioGrupoLocal Then
                    listaUsuarioUsuarioGrupoPorBorrar.Add(usuarioUsuarioGrupoPukka)
                End If
            Next
            ' Removal runs after the scan, so the link collection is not changed while it is being
            ' enumerated; the same lists are later passed to EditarUsuario.
            For Each usuarioUsuarioGrupoPukka In listaUsuarioUsuarioGrupoPorBorrar
                _usuario.GetMultiUsuarioUsuarioGrupo(False).Remove(usuarioUsuarioGrupoPukka)
            Next
            'Agrega si la relacion no esta hecha
            For Each usuarioUsuarioGrupoLocal In cbcGrupoUsuario.CheckedItems
                ' Decides whether a checked group is new by looking in the groups reached through
                ' the link table, using the group entity stored as ItemTag.
                If Not _usuario.GetMultiUsuarioGrupoCollectionViaUsuarioUsuarioGrupo(False).Contains(CType(usuarioUsuarioGrupoLocal.ItemTag, UsuarioGrupoEntity)) Then
                    _usuario.GetMultiUsuarioUsuarioGrupo(False).AddNew().IdusuarioGrupo = usuarioUsuarioGrupoLocal.ItemID
                End If
            Next
            'Traer las empresas del usuario
            listaEmpresaUsuarioPorBorrar = New List(Of EmpresaUsuarioEntity)
            'Agrega para borrar si la relacion ya no esta seleccionada
            For Each empresaUsuarioPukka In _usuario.GetMultiEmpresaUsuario(False)
                esEmpresaLocal = False
                For Each empresaLocal In cbcEmpresas.CheckedItems
                    If empresaLocal.ItemID = empresaUsuarioPukka.Idempresa Then
                        esEmpresaLocal = True
                        Exit For
                    End If
                Next
                If Not esEmpresaLocal Then
                    listaEmpresaUsuarioPorBorrar.Add(empresaUsuarioPukka)
                End If
            Next
            For Each empresaUsuarioPukka In listaEmpresaUsuarioPorBorrar
                _usuario.GetMultiEmpresaUsuario(False).Remove(empresaUsuarioPukka)
            Next
            'Agrega si la relacion no esta hecha
            For Each empresaLocal In cbcEmpresas.CheckedItems
                ' Same reconciliation for companies. Links kept from the database keep their
                ' administrator flag, and only newly added links get False.
                If Not _usuario.GetMultiEmpresaCollectionViaEmpresaUsuario(False).Contains(CType(empresaLocal.ItemTag, EmpresaEntity)) Then
                    empresaUsuarioLocal = _usuario.GetMultiEmpresaUsuario(False).AddNew()
                    empresaUsuarioLocal.Idempresa = empresaLocal.ItemID
                    empresaUsuarioLocal.EsEmpresaAdministrador = False
                End If
            Next

            Try
                ' The entity and both removal lists go into one EditarUsuario call, with Nothing
                ' as the fourth argument.
                SoporteUsuarios.EditarUsuario(_usuario, listaUsuarioUsuarioGrupoPorBorrar, listaEmpresaUsuarioPorBorrar, Nothing)
                esPantallaAceptadaFun = True
            Catch ex As Exception
                dispararMsgModalPantalla = Environment.NewLine & Environment.NewLine & DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
                AyudaPantalla.MostrarMensajeModal(Me, Me.Header, SoporteDeIdiomas.TomarTextoConArgs(16007, dispararMsgModalPantalla), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, "", "", "")
                esPantallaAceptadaFun = False
            End Try
        Else
            'Sin usuario no hay nada que editar
            esPantallaAceptadaFun = False
        End If

        ' The three change flags come from the base form's default indexer applied to each
        ' control. They are assigned even when saving failed or there was no user to edit.
        _bIdiomaCambiar = Me(cboIdiomas)
        _bEmpresasCambiar = Me(cbcEmpresas)
        _bGrupoUsuarioCambiar = Me(cbcGrupoUsuario)

        Return esPantallaAceptadaFun
    End Function
#End Region
End Class
