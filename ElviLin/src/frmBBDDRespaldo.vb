' Lets the user write a full backup of a database to a .bak file through SMO, choose between
' overwriting the file and appending to it, and then optionally email the file. The constructor
' runs a fixed chain of setup steps, and several of those steps branch on the flag it receives.
' Whenever the name or directory changes, LlevarNroRespaldoEnArchivoYBotonVisualizarDetalles reads
' the file's backup header and stores the set count and any read error in two fields. Validar,
' VerificarBackupsAnteriores and ManejarVisualizarBackups later read those fields. On accept, two
' nested worker classes run the SMO work behind a modal wait screen and report back through
' BaseThread properties.
Imports CysaTo
Imports GTAccesoCapaDatos.SoporteEntidadesBase
Imports GTAccesoCapaDatosSoporte
Imports DorraVik
Imports RalvoNia
Imports RalvoNia.Soporte
Imports MimeNix
Imports AlroVio
Imports MitaVo
Imports TelsaTra

Imports System.Windows.Forms
Imports System.IO

''' <summary>
''' The form plugs into frmBase through the OpcionSelected, Validar and Aceptar overrides. The
''' constructor flag decides whether saved defaults are loaded and saved, and whether the email
''' combo is laid out, titled and validated.
''' </summary>
Public Class frmBBDDRespaldo
    Inherits frmBase

#Region "Constructor"
    ''' <summary>
    ''' The flag must be stored before steps 3 to 9, because layout, titles, combo defaults and
    ''' validation all branch on it. Step 7 sets txtNombre.Text after step 6 has wired its change
    ''' handler. The handler skips while EsInitializado is False, so step 10 runs the file check
    ''' once explicitly before the flag is raised.
    ''' </summary>
    Public Sub New(ByVal bIncluirEnviarEmail As Boolean)

        ' InitializeComponent() es llamado por el Diseñador de Windows Forms.
        InitializeComponent()

        ' 1.) Fijamos modo para inicializar la pantalla
        Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Tematico

        ' 2.) Pasamos todas las variables de construccion
        Me._bIncluirEnviarEmail = bIncluirEnviarEmail

        ' 3.) Cargamos parametros genericos de pantalla
        Me.InicializarPantalla()

        ' 4.) Inicializamos campos (presentacion visual)
        Me.InicializarControlesPresentacionVisual()

        ' 5.) Inicializamos campos (posiciones y valores)
        ' Aqui ya se incluye el titulo de cada control
        Me.InicializarControlesPosicion()

        ' 6.) Cargamos eventos para los objetos
        Me.InicializarEventosDePantalla()

        ' 7.) Cargamos combos de informacion contenida, a veces se necesitan
        '     estos datos para inicializar formatos y demas
        Me.InicializarControles()

        ' 8.) Llevar los titulos de los campos
        Me.InicializarCamposTitulos()

        ' 9.) Inicializamos validacion (reglas de validacion para los campos)
        Me.InicializarValidacion()

        ' 10.) Pasamos el control a tabIndex 0
        Me.LlevarNroRespaldoEnArchivoYBotonVisualizarDetalles()

        ' 11.) Fijamos a inicializada la pantalla
        Me.EsInitializado = True

    End Sub
#End Region

#Region "Variables"
    Private _strNombreBBDDRespaldo As String = String.Empty
    ''' <summary>
    ''' Always overwritten by the constructor argument before any initialization step reads it.
    ''' </summary>
    Private _bIncluirEnviarEmail As Boolean = True
#End Region

#Region "Variables Verificacion Backups"
    ''' <summary>
    ''' Holds the number of backup sets that the last check read from the file's header. Every check
    ''' resets it to 0, and it stays 0 after any early exit or read failure. A value above 0 enables
    ''' the overwrite confirmation and the backup-set viewer. The -1 starting value is replaced by
    ''' the check that runs in the constructor.
    ''' </summary>
    Private _iNumeroRespaldosSet As Int32 = -1
    ''' <summary>
    ''' Stays empty when the last check succeeded or stopped before reading the file. It is
    ''' non-empty only when an existing file could not be read. Validar blocks acceptance while it
    ''' holds a message.
    ''' </summary>
    Private _strMsjErrorVerificacion As String = String.Empty
#End Region

#Region "Inicializar Pantalla"

    '''<summary>Inicializa la pantalla con sus parámetros iniciales (controles, etc...)</summary>
    Private Sub InicializarPantalla()
        ' -----------------
        ' Establece valores
        ' -----------------
        Me.PermiteCambiarTamano = False
        Me.PermiteCerrar = True
        Me.IgnorarIsDirty = True

        Me.PantallaBackgroundPaint = New BackgroundSkinPantellaStandard
        Me.Header = SoporteDeIdiomas.TomarTexto(78200)
        Me.HeaderImage = My.Resources.BaseDeDatosBackup_48x48

        ' Option button 1, bound to F2, opens the backup-set viewer through OpcionSelected. The
        ' file check enables it only after a file has been read successfully.
        Me.SetButtonOpcion1Visible(True, My.Resources.BaseDeDatosBackupVisualizar_24x24, My.Resources.BaseDeDatosBackupVisualizarDes_24x24, SoporteDeIdiomas.TomarTexto(79000), Keys.F2)
    End Sub

    '''<summary>Inicializa campos de presentacion visual (por ejemplo, estilo.)</summary>
    Private Sub InicializarControlesPresentacionVisual()
        ' -----------------
        ' Establece valores
        ' -----------------
        Dim frenteNegro As Font = Nothing
        ' The -1 values are placeholders; each one is replaced from SchemaFuente below before use.
        Dim iCampoTamano As Integer = -1
        Dim iCampoTextoMultilineTamano As Integer = -1
        Dim iCampoTamanoItem As Integer = -1

        ' --------------------------------------------------------------
        ' tomamos configuracion de la fuente (valores estaticos de sw)
        ' --------------------------------------------------------------
        frenteNegro = SchemaFuente.FuenteCamposContenido
        iCampoTamano = SchemaFuente.CampoTamano
        iCampoTextoMultilineTamano = SchemaFuente.CamposContenidoTextoTamano
        iCampoTamanoItem = SchemaFuente.CampoTamanoItem


        ' ------------------------------------
        ' Fijamos los parametros a la pantalla
        ' ------------------------------------
        Me.txtNombre.Font = frenteNegro
        Me.btnSeleccionarArchivo.Font = frenteNegro
        Me.txtDirectorio.Font = frenteNegro
        Me.btnDirectorio.Font = frenteNegro
        Me.txtNroRespaldoEnArchivo.Font = frenteNegro
        Me.cboSobreescribir.Font = frenteNegro
        Me.cboEnviarEmail.Font = frenteNegro
        Me.txtNroRespaldoEnArchivo.Font = frenteNegro

        Me.txtDescripcion.Font = frenteNegro

        Me.txtNombre.Height = iCampoTamano
        Me.txtDirectorio.Height = iCampoTamano

        Me.txtNroRespaldoEnArchivo.Height = iCampoTamano
        cboSobreescribir.HeightFixed = iCampoTamano
        cboEnviarEmail.HeightFixed = iCampoTamano

        Me.txtNroRespaldoEnArchivo.Height = iCampoTamano

        ' The browse buttons are 8 pixels wider than the field height, with a radius of half of
        ' (height minus 6). For example, a height of 24 gives a 32x24 button with
        ' Convert.ToInt32(18 / 2) = 9.
        Me.btnSeleccionarArchivo.FixedSize = New System.Drawing.Size(iCampoTamano + 8, iCampoTamano)
        Me.btnSeleccionarArchivo.OverrideRadius(Convert.ToInt32((iCampoTamano - 6) / 2))

        Me.btnDirectorio.FixedSize = New System.Drawing.Size(iCampoTamano + 8, iCampoTamano)
        Me.btnDirectorio.OverrideRadius(Convert.ToInt32((iCampoTamano - 6) / 2))

        ' The description box gets three text lines above size 12, and four lines at size 12 or
        ' below. For example, size 14 gives 8 + 42 = 50, and size 12 gives 8 + 48 = 56.
        If iCampoTextoMultilineTamano > 12 Then
            Me.txtDescripcion.Height = 8 + (iCampoTextoMultilineTamano * 3)
        Else
            Me.txtDescripcion.Height = 8 + (iCampoTextoMultilineTamano * 4)
        End If

        Me.cboSobreescribir.ItemHeight = iCampoTamanoItem
        Me.cboEnviarEmail.ItemHeight = iCampoTamanoItem

    End Sub

    '''<summary>Inicializa las posiciones y valores introducidos de los campos de posicion finitos</summary>
    Private Sub InicializarControlesPosicion()
        ' 1.) Variables controles
        ' *** Criterio de controles

        ' ---------------------
        ' Declaramos variables
        ' ---------------------
        Dim iPosicionTop As Int32 = -1
        Dim iPosicionLeft As Int32 = -1
        Dim iIncrVert As Int32 = -1
        Dim iIncrHorz As Int32 = -1
        Dim iAnchoControl As Int32 = 225
        Dim iAltoBoton As Int32 = -1
        Dim iIncrVertGrabarEnter As Int32 = -1

        ' -------------------------------------------------------
        ' calculamos las partes absolutas donde debe empezar
        ' todo, esta es la parte TOP donde debe empezar
        ' todo. Dependiendo del BackgroundPaint
        ' calculamos el marco minimo izquierda, derecha
        ' -------------------------------------------------------
        iPosicionTop = PantallaBackgroundPaint.CabeceraLineaTope() + SchemaFuente.PantallaBorde + SchemaFuente.CamposTitulosFuenteTamano
        iPosicionLeft = SchemaFuente.PantallaBorde

        ' ------------------------
        ' traemos la variables
        ' ------------------------
        iIncrHorz = SchemaFuente.PantallaControlesIncrHorz
        iIncrVert = SchemaFuente.CampoIncrementoVerticalConCabecera
        iAltoBoton = SchemaFuente.BotoneHeight
        iIncrVertGrabarEnter = SchemaFuente.PantallaControlesIncrVert

        ' --------------------------
        ' txtNombre
        ' --------------------------
        Me.txtNombre.Top = iPosicionTop
        Me.txtNombre.Left = iPosicionLeft * 2
        ' The name box and its button together span three control widths plus two gaps, matching
        ' the combo row below. For example, with a 32-pixel button and a gap of 10, the width is
        ' 675 + 10 − 32 = 653, and the button's right edge lands at Left + 695 = 3 × 225 + 2 × 10.
        Me.txtNombre.Width = (iAnchoControl * 3) + iIncrHorz - Me.btnSeleccionarArchivo.Width

        Me.txtNombre.Enabled = True

        ' ----------------------------------
        ' btnSeleccionarArchivo
        ' ----------------------------------
        Me.btnSeleccionarArchivo.Top = iPosicionTop
        Me.btnSeleccionarArchivo.Left = Me.txtNombre.Left + Me.txtNombre.Width + iIncrHorz

        Me.btnSeleccionarArchivo.Enabled = True

        ' --------------------------
        ' txtDirectorio
        ' --------------------------
        Me.txtDirectorio.Top = iPosicionTop + iIncrVert
        Me.txtDirectorio.Left = iPosicionLeft * 2
        Me.txtDirectorio.Width = (iAnchoControl * 3) + iIncrHorz - Me.btnDirectorio.Width

        ' Disabled, so the directory changes only through the folder button, the file dialog or
        ' the saved default. LlevartxtDirectorio therefore controls its trailing backslash.
        Me.txtDirectorio.Enabled = False

        ' ----------------------------------
        ' btnDirectorio
        ' ----------------------------------
        Me.btnDirectorio.Top = iPosicionTop + iIncrVert
        Me.btnDirectorio.Left = Me.txtDirectorio.Left + Me.txtDirectorio.Width + iIncrHorz

        Me.btnDirectorio.Enabled = True

        ' ----------------------------------
        ' txtDescripcion
        ' ----------------------------------
        Me.txtDescripcion.Top = iPosicionTop + iIncrVert * 2
        Me.txtDescripcion.Left = iPosicionLeft * 2
        ' Spans the full row width, the same as the box-and-button rows above it.
        Me.txtDescripcion.Width = Me.txtDirectorio.Width + Me.btnDirectorio.Width + iIncrHorz

        Me.txtDescripcion.Enabled = True

        ' With email, the bottom row holds three controls of 225 pixels each. Without email, it
        ' holds two controls of 1.5 × 225 + gap / 2 each, so the row stays about as wide. With a
        ' gap of 10, Convert.ToInt32(342.5) rounds to even and gives 342.
        If Me._bIncluirEnviarEmail Then
            ' --------------------------
            ' txtNroRespaldoEnArchivo
            ' --------------------------
            Me.txtNroRespaldoEnArchivo.Top = Me.txtDescripcion.Top + Me.txtDescripcion.Height + iIncrVertGrabarEnter
            Me.txtNroRespaldoEnArchivo.Left = iPosicionLeft * 2
            Me.txtNroRespaldoEnArchivo.Width = iAnchoControl

            Me.txtNroRespaldoEnArchivo.Enabled = False

            ' -------------
            ' cboSobreescribir
            ' --------------
            Me.cboSobreescribir.Top = Me.txtNroRespaldoEnArchivo.Top
            Me.cboSobreescribir.Left = Me.txtNroRespaldoEnArchivo.Left + Me.txtNroRespaldoEnArchivo.Width + iIncrHorz
            Me.cboSobreescribir.Width = iAnchoControl

            Me.cboSobreescribir.Enabled = True

            ' -------------
            ' cboEnviarEmail
            ' --------------
            Me.cboEnviarEmail.Top = Me.txtNroRespaldoEnArchivo.Top
            Me.cboEnviarEmail.Left = Me.cboSobreescribir.Left + Me.cboSobreescribir.Width + iIncrHorz
            Me.cboEnviarEmail.Width = iAnchoControl

            Me.cboEnviarEmail.Enabled = True

        Else
            ' --------------------------
            ' txtNroRespaldoEnArchivo
            ' --------------------------
            Me.txtNroRespaldoEnArchivo.Top = Me.txtDescripcion.Top + Me.txtDescripcion.Height + iIncrVertGrabarEnter
            Me.txtNroRespaldoEnArchivo.Left = iPosicionLeft * 2
            Me.txtNroRespaldoEnArchivo.Width = Convert.ToInt32((iAnchoControl * 1.5) + iIncrHorz / 2)

            Me.txtNroRespaldoEnArchivo.Enabled = False

            ' -------------
            ' cboSobreescribir
            ' --------------
            Me.cboSobreescribir.Top = Me.txtNroRespaldoEnArchivo.Top
            Me.cboSobreescribir.Left = Me.txtNroRespaldoEnArchivo.Left + Me.txtNroRespaldoEnArchivo.Width + iIncrHorz
            Me.cboSobreescribir.Width = Convert.ToInt32((iAnchoControl * 1.5) + iIncrHorz / 2)

            Me.cboSobreescribir.Enabled = True
        End If

        ' The email combo is hidden but still filled by InicializarEnviarPorEmail, so
        ' ManejarCrearRespaldo can always read its SelectedItem.
        Me.cboEnviarEmail.Visible = Me._bIncluirEnviarEmail

        ' ----------------------------
        ' Calculo de ADICIONALES VARIOS PARA CASOS DYNAMICOS
        ' ----------------------------
        Me.Width = iPosicionLeft * 4 + (iAnchoControl * 3) + iIncrHorz * 2
        Me.Height = Me.txtNroRespaldoEnArchivo.Top + Me.txtNroRespaldoEnArchivo.Height + iAltoBoton + iPosicionLeft * 3
    End Sub

    '''<summary>Lleva los titulos de los campos a configurar.</summary>
    Private Sub InicializarCamposTitulos()
        ' 1.) Llevamos los textos de los titulos
        ' -----------------------------------------
        ' Se incluye tambien el tooltip de los campos
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(txtNombre, SoporteDeIdiomas.TomarTexto(78400), True)
        ' The button tooltips use the same text IDs that the button validation entries register
        ' below.
        Me.ttBase.SetToolTip(btnSeleccionarArchivo, SoporteDeIdiomas.TomarTexto(13006))

        Me.PantallaBackgroundPaint.LlevarTextoTitulo(txtDirectorio, SoporteDeIdiomas.TomarTexto(78403), True)
        Me.ttBase.SetToolTip(btnDirectorio, SoporteDeIdiomas.TomarTexto(79001))

        Me.PantallaBackgroundPaint.LlevarTextoTitulo(txtNroRespaldoEnArchivo, SoporteDeIdiomas.TomarTexto(78401), False)

        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtDescripcion, SoporteDeIdiomas.TomarTexto(78402), False)
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(cboSobreescribir, SoporteDeIdiomas.TomarTexto(78404), True)

        If Me._bIncluirEnviarEmail Then
            Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboEnviarEmail, SoporteDeIdiomas.TomarTexto(78405), True)
        End If
    End Sub

    '''<summary>Inicializa las validaciones</summary>
    Private Sub InicializarValidacion()
        ' 1.) Agregamos los controles de validacion
        ' ------------------------------------------
        Me.CampoValidacionAgregar(New QuameDor.CampoValidacionTextBox(Me, Me.errProveedor, QuameDor.CampoValidacionBase.enValidacionTipo.RequeridoTexto, Me.txtNombre, 78400, True), True)
        Me.CampoValidacionAgregar(New QuameDor.CampoValidacionBotone(Me, Me.errProveedor, Me.btnSeleccionarArchivo, 13006), True)
        Me.CampoValidacionAgregar(New QuameDor.CampoValidacionTextBox(Me, Me.errProveedor, QuameDor.CampoValidacionBase.enValidacionTipo.RequeridoTexto, Me.txtDirectorio, 78403, True), True)
        Me.CampoValidacionAgregar(New QuameDor.CampoValidacionBotone(Me, Me.errProveedor, Me.btnDirectorio, 79001), True)

        Me.CampoValidacionAgregar(New QuameDor.CampoValidacionTextBox(Me, Me.errProveedor, QuameDor.CampoValidacionBase.enValidacionTipo.RequeridoTexto, Me.txtNroRespaldoEnArchivo, 78401, False), True)

        Me.CampoValidacionAgregar(New QuameDor.CampoValidacionComboBoxDropDownList(Me, Me.errProveedor, Me.cboSobreescribir, 78404, False, True), True)
        If Me._bIncluirEnviarEmail Then
            Me.CampoValidacionAgregar(New QuameDor.CampoValidacionComboBoxDropDownList(Me, Me.errProveedor, Me.cboEnviarEmail, 78405, False, True), True)
        End If

        Me.CampoValidacionAgregar(New QuameDor.CampoValidacionTextBoxMultiline(Me, Me.errProveedor, QuameDor.CampoValidacionBase.enValidacionTipo.RequeridoTexto, txtDescripcion, 78402, False, 255), True)
    End Sub

    '''<summary>Este ambiente es de manejo de la carga de eventos de los controles. SOLO EVENTOS.</summary>
    Private Sub InicializarEventosDePantalla()
        ' ----------------
        ' Control de eventos
        ' ----------------
        AddHandler btnDirectorio.OnButtonClicked, AddressOf _btnDirectorioOnButtonClicked
        AddHandler btnSeleccionarArchivo.OnButtonClicked, AddressOf _btnSeleccionarArchivoOnButtonClicked
        AddHandler txtNombre.OnTextChanged, AddressOf _txtNombreOnTextChanged

    End Sub

    '''<summary>Inicializa varios controles con contenidos, informacion y valores por defecto del sistema.</summary>
    Private Sub InicializarControles()
        ' 1.) Varios
        Me.InicializarVarias()

        ' 2.) Sobreescribir
        Me.InicializarSobreescribir()

        ' 3.) Enviar por email
        Me.InicializarEnviarPorEmail()
    End Sub

    ''' <summary>
    ''' Loads the starting name, directory and description. Without the email flag the saved config
    ''' is not read, so strFilename stays empty and the Else branch applies. A saved path is split
    ''' by removing its file name. For example, D:\Copias\Datos.bak gives the directory D:\Copias\
    ''' and the name Datos.
    ''' </summary>
    Private Sub InicializarVarias()
        ' -----------------
        ' Establece valores
        ' -----------------
        Dim strFilename As String = String.Empty
        Dim strDescripcion As String = String.Empty
        Dim strDirectorio As String = String.Empty

        If Me._bIncluirEnviarEmail Then
            strFilename = SoporteConfigSistema.ObtenerConfigSistemaItem(enDBConfigSistema.BBDDRespaldoPorDefectoArchivo)
            strDescripcion = SoporteConfigSistema.ObtenerConfigSistemaItem(enDBConfigSistema.BBDDRespaldoPorDefectoDescripcion)
        End If


        ' Caso sin config sistema
        If strFilename.Length > 0 Then
            ' solo se incluye titulo y directorio
            strDirectorio = strFilename.Replace(IO.Path.GetFileName(strFilename), String.Empty)

            ' If the saved directory no longer exists, the directory is left empty and the fixed
            ' default name is used. The file check then reports the empty directory. The saved
            ' description is still restored.
            If Directory.Exists(strDirectorio) Then
                LlevartxtDirectorio(strDirectorio)
                txtNombre.Text = Path.GetFileNameWithoutExtension(strFilename)

            Else
                ' introducimos valores sin directorios
                LlevartxtDirectorio(String.Empty)
                txtNombre.Text = "GestionTesoreria"
            End If

            If strDescripcion.Length > 0 Then
                txtDescripcion.Text = strDescripcion
            Else
                txtDescripcion.Text = String.Empty
            End If

        Else
            ' ponemos directorios por defecto
            LlevartxtDirectorio(DalvoLio.SQLExpressRutasYArchivos.RutaBBDDBackups)
            ' With no saved path, the form starts in the default backup folder that
            ' DalvoLio.SQLExpressRutasYArchivos supplies, under the fixed default name.
            txtNombre.Text = "GestionTesoreria"

        End If

    End Sub

    '''<summary>Inicializa el combo de sobreescribir</summary>
    Private Sub InicializarSobreescribir()
        ' -----------------
        ' Establece valores
        ' -----------------
        Dim iCbo As Int32 = -1
        ' The saved setting counts as on only when it is exactly "1", the form
        ' ManejarSalvarConfigSistema writes. Without the email flag it is always off.
        Dim bSobreescribir As Boolean = False

        If Me._bIncluirEnviarEmail Then
            bSobreescribir = (SoporteConfigSistema.ObtenerConfigSistemaItem(enDBConfigSistema.BBDDRespaldoPorDefectoVerificarSobreescribir) = "1")
        End If

        ' # Arreglamos todos los combos con sus debidas opciones
        With Me.cboSobreescribir

            .BeginUpdate()

            .Clear()

            ' Index 0 is the item built with True as its last argument, and index 1 the one built
            ' with False. CBool(SelectedItem.ItemTag) later reads that value as the overwrite
            ' choice. iCbo captures the index AgregarItem returns for the default item.
            If bSobreescribir Then
                iCbo = .AgregarItem(New SimpleItem(78600, SoporteDeIdiomas.TomarTexto(78600), 0, True))
                .AgregarItem(New SimpleItem(78601, SoporteDeIdiomas.TomarTexto(78601), 1, False))
            Else
                .AgregarItem(New SimpleItem(78600, SoporteDeIdiomas.TomarTexto(78600), 0, True))
                iCbo = .AgregarItem(New SimpleItem(78601, SoporteDeIdiomas.TomarTexto(78601), 1, False))
            End If

            .EndUpdate()

            ' Selection happens after EndUpdate. The file check in constructor step 10 can still
            ' force index 0 afterwards.
            .SelectedIndex = iCbo

        End With
    End Sub

    '''<summary>Inicializas el combo de enviar por email.</summary>
    Private Sub InicializarEnviarPorEmail()
        ' 1.) Establece valores
        ' -----------------
        Dim iCbo As Int32 = -1
        Dim bEnviarPorEmail As Boolean = False

        If Me._bIncluirEnviarEmail Then
            ' Same "1" convention as the overwrite default. Without the email flag, "No" is
            ' selected.
            bEnviarPorEmail = (SoporteConfigSistema.ObtenerConfigSistemaItem(enDBConfigSistema.BBDDRespaldoPorDefectoEnviarPorEmail) = "1") And _bIncluirEnviarEmail
        End If

        ' # Arreglamos todos los combos con sus debidas opciones
        With Me.cboEnviarEmail

            .BeginUpdate()

            .Clear()

            ' Index 0 is the False item and index 1 the True item in both branches; only which
            ' index iCbo captures differs.
            If bEnviarPorEmail Then
                .AgregarItem(New SimpleItem(AyudaGeneral.ObtenerBooleanComoIdiomaID(False), AyudaGeneral.ObtenerBooleanComoString(False), 0, False))
                iCbo = .AgregarItem(New SimpleItem(AyudaGeneral.ObtenerBooleanComoIdiomaID(True), AyudaGeneral.ObtenerBooleanComoString(True), 1, True))
            Else
                iCbo = .AgregarItem(New SimpleItem(AyudaGeneral.ObtenerBooleanComoIdiomaID(False), AyudaGeneral.ObtenerBooleanComoString(False), 0, False))
                .AgregarItem(New SimpleItem(AyudaGeneral.ObtenerBooleanComoIdiomaID(True), AyudaGeneral.ObtenerBooleanComoString(True), 1, True))
            End If

            .EndUpdate()

            .SelectedIndex = iCbo

        End With
    End Sub

    '''<summary>LLeva el nombre del directorio al txtDirectorio</summary>
    Private Sub LlevartxtDirectorio(ByVal strDirectorio As String)
        ' Adds a trailing backslash because every path is built by plain concatenation of
        ' directory, name and ".bak". For example, C:\Copias becomes C:\Copias\. An empty or blank
        ' value is stored unchanged, so the file check still reports a missing directory.
        If strDirectorio.Trim.Length = 0 Or strDirectorio.Trim.EndsWith("\") Then
            txtDirectorio.Text = strDirectorio
        Else
            txtDirectorio.Text = strDirectorio + "\"
        End If
    End Sub

#End Region

#Region "Handlers"

    ''' <summary>
    ''' CheckFileExists and CheckPathExists are off, so the user can type a new file name as well as
    ''' pick an existing one. Only the name without extension and the folder are kept; ".bak" is
    ''' appended again whenever the path is built.
    ''' </summary>
    Private Sub _btnSeleccionarArchivoOnButtonClicked(ByVal sender As MimeNix.GTBoton)
        ' ------------------------------
        ' Controlamos la opcion de busqueda
        ' ------------------------------
        Dim dialogoArchivos As OpenFileDialog = Nothing

        dialogoArchivos = New OpenFileDialog

        dialogoArchivos.Multiselect = False
        dialogoArchivos.AddExtension = False
        dialogoArchivos.DereferenceLinks = True
        dialogoArchivos.ReadOnlyChecked = True
        dialogoArchivos.ShowReadOnly = False
        dialogoArchivos.ShowHelp = False
        dialogoArchivos.SupportMultiDottedExtensions = True
        dialogoArchivos.ValidateNames = True
        ' Only .bak files are listed, with the filter label taken from the language texts.
        dialogoArchivos.Filter = SoporteDeIdiomas.TomarTexto(10810) & " (*.bak)|*.bak"
        dialogoArchivos.FilterIndex = 0
        ' The dialog opens on the current directory and name, so it reflects what is already in
        ' the fields.
        dialogoArchivos.InitialDirectory = txtDirectorio.Text.Trim
        dialogoArchivos.FileName = txtNombre.Text.Trim
        dialogoArchivos.CheckFileExists = False
        dialogoArchivos.CheckPathExists = False
        ' Any exception from the dialog or the check is swallowed. Fields already changed keep
        ' their new values.
        Try

            If dialogoArchivos.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                ' Si hubiere seleccionado llevarlo al campo enviar
                If dialogoArchivos.FileName.Trim.Length > 0 Then
                    txtNombre.Text = Path.GetFileNameWithoutExtension(dialogoArchivos.FileName.Trim)
                    ' The directory is derived the same way as the saved default in
                    ' InicializarVarias, and it goes through LlevartxtDirectorio to get its
                    ' trailing backslash.
                    LlevartxtDirectorio(dialogoArchivos.FileName.Trim.Replace(IO.Path.GetFileName(dialogoArchivos.FileName.Trim), String.Empty))
                End If
                ' Setting txtNombre may already have run the check through its change handler.
                ' This explicit call also covers a new folder with an unchanged name. The wait
                ' cursor stays on while SMO reads the file on the UI thread, and Finally restores
                ' it even if the read throws.
                Try
                    Me.Cursor = Cursors.WaitCursor
                    Me.Refresh()
                    Me.LlevarNroRespaldoEnArchivoYBotonVisualizarDetalles()
                Finally
                    Me.Cursor = Cursors.Default
                End Try

            End If

        Catch
            ' no pasa nada
        End Try
    End Sub
    ''' <summary>
    ''' Only the directory changes here; the name stays. The check must run again because the file
    ''' path is directory plus name plus ".bak".
    ''' </summary>
    Private Sub _btnDirectorioOnButtonClicked(ByVal sender As MimeNix.GTBoton)
        ' ------------------------------
        ' Controlamos la opcion de busqueda
        ' ------------------------------
        Dim dialogoArchivos As New FolderBrowserDialog

        dialogoArchivos.Description = SoporteDeIdiomas.TomarTexto(78001)
        dialogoArchivos.ShowNewFolderButton = True
        If dialogoArchivos.ShowDialog() = DialogResult.OK Then
            ' Si hubiere seleccionado llevarlo al campo enviar
            LlevartxtDirectorio(dialogoArchivos.SelectedPath)
            Try
                Me.Cursor = Cursors.WaitCursor
                Me.Refresh()
                Me.LlevarNroRespaldoEnArchivoYBotonVisualizarDetalles()
            Finally
                Me.Cursor = Cursors.Default
            End Try
        End If

    End Sub

    ''' <summary>
    ''' The EsInitializado guard stops the check from running while constructor step 7 sets the
    ''' default name. Step 10 runs it once instead.
    ''' </summary>
    Private Sub _txtNombreOnTextChanged(ByVal sender As MimeNix.GTTextBox)
        ' Self explanatory
        If Me.EsInitializado Then
            Try
                Me.Cursor = Cursors.WaitCursor
                Me.Refresh()
                Me.LlevarNroRespaldoEnArchivoYBotonVisualizarDetalles()
            Finally
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

#End Region

#Region "Verificar backup"

    ''' <summary>
    ''' Returns True only if SMO can read the backup header, the file list and the media header of
    ''' strFilename through the local instance. As a side effect it sets _iNumeroRespaldosSet to the
    ''' number of header rows, or 0 on any failure. The innermost exception message goes back
    ''' through strMsjError, which is cleared first.
    ''' </summary>
    Private Function VerificarBackupArchivo(ByVal strFilename As String, ByRef strMsjError As String) As Boolean
        ' -------------
        ' Variables
        ' -------------
        Dim bResultado As Boolean = False
        Dim server As Microsoft.SqlServer.Management.Smo.Server = Nothing
        Dim restoreManager As Microsoft.SqlServer.Management.Smo.Restore = Nothing
        Dim dtBackupSets As DataTable = Nothing

        strMsjError = String.Empty

        Try
            ' Local named instance DALNENIA, the same one used to write and to list the backups.
            server = New Microsoft.SqlServer.Management.Smo.Server(".\DALNENIA")
            restoreManager = New Microsoft.SqlServer.Management.Smo.Restore
            restoreManager.Devices.AddDevice(strFilename, Microsoft.SqlServer.Management.Smo.DeviceType.File)

            ' ReadBackupHeader returns one row per backup set in the file. For example, a file
            ' with one overwritten backup and two appended after it gives 3.
            dtBackupSets = restoreManager.ReadBackupHeader(server)
            _iNumeroRespaldosSet = dtBackupSets.Rows.Count

            ' Both results are discarded. These reads only serve to make an unreadable file throw,
            ' and the count stored above is reset to 0 in the Catch.
            dtBackupSets = restoreManager.ReadFileList(server)
            dtBackupSets = restoreManager.ReadMediaHeader(server)

            bResultado = True

        Catch ex As Exception
            strMsjError = DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            _iNumeroRespaldosSet = 0
            bResultado = False
        End Try

        Return bResultado

    End Function

    ''' <summary>
    ''' Runs after every change of name or directory. Each failed step writes its own status text
    ''' into txtNroRespaldoEnArchivo, disables the viewer button, and forces the overwrite combo to
    ''' index 0 and locks it. The steps run in order: name given, directory given, directory exists,
    ''' file exists, file readable. Only a readable file leaves the combo free and shows the set
    ''' count.
    ''' </summary>
    Private Sub LlevarNroRespaldoEnArchivoYBotonVisualizarDetalles()
        ' -------------
        ' Internas
        ' -------------
        Dim strNombreArchivo As String = String.Empty

        ' --------------
        ' inicializamos
        ' --------------
        CampoValidacionSetError(txtNombre, String.Empty)
        _strMsjErrorVerificacion = String.Empty
        Me._iNumeroRespaldosSet = 0

        ' ----------------------
        ' verificamos los valores rapidos
        ' ----------------------
        If txtNombre.Text.Trim.Length = 0 Then
            Me.txtNroRespaldoEnArchivo.Text = (SoporteDeIdiomas.TomarTexto(79610))
            Me.btnOpcion1.Enabled = False
            ' Index 0 is the True item, so with no usable file, Aceptar writes with Initialize set
            ' to True. A missing file is then written directly rather than through a temporary
            ' file.
            cboSobreescribir.SelectedIndex = 0
            cboSobreescribir.Enabled = False
            Exit Sub
        End If

        If txtDirectorio.Text.Trim.Length = 0 Then
            Me.txtNroRespaldoEnArchivo.Text = (SoporteDeIdiomas.TomarTexto(79611))
            Me.btnOpcion1.Enabled = False
            cboSobreescribir.SelectedIndex = 0
            cboSobreescribir.Enabled = False
            Exit Sub
        End If

        If Not Directory.Exists(txtDirectorio.Text) Then
            Me.txtNroRespaldoEnArchivo.Text = (SoporteDeIdiomas.TomarTexto(79612))
            Me.btnOpcion1.Enabled = False
            cboSobreescribir.SelectedIndex = 0
            cboSobreescribir.Enabled = False
            Exit Sub
        End If

        ' ------------------------
        ' Calculamos nombre y tomamos
        ' ------------------------
        strNombreArchivo = txtDirectorio.Text + txtNombre.Text + ".bak"

        ' ----------------------
        ' Verificamos si el archivo existe
        ' ----------------------
        If Not File.Exists(strNombreArchivo) Then
            Me.txtNroRespaldoEnArchivo.Text = (SoporteDeIdiomas.TomarTexto(79614))
            Me.btnOpcion1.Enabled = False
            cboSobreescribir.SelectedIndex = 0
            cboSobreescribir.Enabled = False
            Exit Sub
        End If

        ' ------------------------
        ' Tomamos el backup
        ' ------------------------
        If Not VerificarBackupArchivo(strNombreArchivo, _strMsjErrorVerificacion) Then
            Me.txtNroRespaldoEnArchivo.Text = (SoporteDeIdiomas.TomarTexto(79615))
            Me.btnOpcion1.Enabled = False
            cboSobreescribir.SelectedIndex = 0
            cboSobreescribir.Enabled = False

            Me.CampoValidacionSetError(txtNombre, SoporteDeIdiomas.TomarTextoConArgs(79617, _strMsjErrorVerificacion))

            Exit Sub
        End If

        ' Paso 4.) mostramos los controles del archivo verificado
        ' -------------------------------------------------------
        Me.txtNroRespaldoEnArchivo.Text = (SoporteDeIdiomas.TomarTextoConArgs(79616, Me._iNumeroRespaldosSet.ToString))
        Me.btnOpcion1.Enabled = True
        Me.cboSobreescribir.Enabled = True

    End Sub

#End Region

#Region "Opcion 1 para visualizar respaldos"

    ''' <summary>
    ''' frmBase passes the number of the option button pressed. Only button 1, the backup-set
    ''' viewer, is handled; any other number does nothing.
    ''' </summary>
    Protected Overrides Sub OpcionSelected(ByVal iNroDeOpcion As Integer)
        ' --------------
        ' Segun opcion
        ' --------------
        Select Case iNroDeOpcion
            Case 1
                Me.ManejarVisualizarBackups()
        End Select
    End Sub

    ''' <summary>
    ''' Does nothing unless the last check counted at least one set. Otherwise it reads every set's
    ''' header on a worker thread behind a modal wait screen. The worker closes that screen, and the
    ''' list is then shown in frmBBDDRespaldoVisualizar.
    ''' </summary>
    Private Sub ManejarVisualizarBackups()
        ' -----------------
        ' Variables
        ' -----------------
        Dim frmVisualizar As frmBBDDRespaldoVisualizar = Nothing
        Dim slDatos As List(Of DDBBBackupSetInfo) = Nothing

        ' -----------------
        ' verificamos
        ' -----------------
        Dim strNombreArhivo As String = String.Empty
        Dim frmEnEspera As frmEspera = Nothing
        Dim threadObtenerBackupSets As ThreadObtenerBackupSets = Nothing
        Dim thdObtenerBackupSets As Threading.Thread = Nothing

        ' -------------
        ' Calculamos nombre
        ' -------------
        strNombreArhivo = txtDirectorio.Text + txtNombre.Text + ".bak"

        ' --------------------
        ' Tomamos los backups
        ' --------------------
        If Me._iNumeroRespaldosSet > 0 Then

            ' -------------------
            ' spinerAnimado
            ' -------------------
            frmEnEspera = AyudaPantalla.CrearMensajeEspera(Me, SoporteDeIdiomas.TomarTexto(78004))
            ' thread
            threadObtenerBackupSets = New ThreadObtenerBackupSets(frmEnEspera, strNombreArhivo)
            ' activamos thread
            thdObtenerBackupSets = New Threading.Thread(AddressOf threadObtenerBackupSets.IniciarThread)
            ' The thread starts before the modal wait screen. ShowDialog returns only after the
            ' worker's MataMe closes the screen, so Respaldos is read after the worker has
            ' assigned it.
            thdObtenerBackupSets.Start()
            ' activamos dialogEnEspera
            frmEnEspera.ShowDialog(Me)

            ' ------------------
            ' thread exitoso
            ' ------------------
            slDatos = threadObtenerBackupSets.Respaldos

            ' limpiamos thread
            thdObtenerBackupSets = Nothing
            threadObtenerBackupSets = Nothing
            ' Errors from disposing the wait screen are ignored, so the viewer still opens.
            If frmEnEspera IsNot Nothing Then
                Try
                    frmEnEspera.Dispose()
                    frmEnEspera = Nothing
                Catch
                    ' no pasa nada
                End Try
            End If

            ' ---------------------
            ' Visualizamos
            ' ---------------------
            frmVisualizar = New frmBBDDRespaldoVisualizar(slDatos)
            ' visualizamos
            frmVisualizar.ShowDialog(Me)

            ' destruimos
            frmVisualizar.Dispose()
            frmVisualizar = Nothing
        End If

    End Sub

#End Region

#Region "Validar y Aceptar"

    ''' <summary>
    ''' Runs the registered field rules first, then checks that the directory exists, then blocks a
    ''' file the last check could not read. A missing file passes, because the early exits leave
    ''' _strMsjErrorVerificacion empty, and Aceptar then creates the file.
    ''' </summary>
    Protected Overrides Function Validar() As Boolean
        ' ----------------
        ' Declaracion de variables
        ' ----------------
        Dim iValida As Boolean = True
        Dim iResultadoDePantalla As enResultadoDePantalla = enResultadoDePantalla.Nada
        Dim bIgnoreWarningSiNegativo As Boolean = False

        Dim strNombreArchivo As String = String.Empty

        ' --------------------------------
        ' Controlamos la validacion
        ' --------------------------------

        ' 1.) Verificamos si hubiere errores visuales
        iValida = Me.CampoValidacionValidarPrimerNivel()

        ' 2.) Directorio que exista
        If Me.CampoValidacionPassedValidacion(txtDirectorio) Then

            If Not Directory.Exists(txtDirectorio.Text) Then
                Me.CampoValidacionSetError(txtDirectorio, SoporteDeIdiomas.TomarTexto(79613))
                iValida = False
            End If
        End If

        ' 3.) Verificaciones del archivo backup
        If Me.CampoValidacionPassedValidacion(Me.txtNombre) And Me.CampoValidacionPassedValidacion(Me.txtDirectorio) Then

            If _strMsjErrorVerificacion.Length > 0 Then
                ' calculamos el nombre para lanzar el error
                strNombreArchivo = txtDirectorio.Text + txtNombre.Text + ".bak"

                ' colocamos aqui el error y finalizamos
                Me.CampoValidacionSetError(txtNombre, SoporteDeIdiomas.TomarTextoConArgs(79617, _strMsjErrorVerificacion))
                iValida = False
            End If

        End If

        ' ----------------------------------
        ' Resultado de la validacion
        ' ----------------------------------
        Return iValida

    End Function

    ''' <summary>
    ''' The result of ManejarCrearRespaldo goes straight back to frmBase as the accept result.
    ''' </summary>
    Protected Overrides Function Aceptar() As Boolean
        '--------------
        ' Declaraciones de variables
        '--------------
        Dim bAceptar As Boolean = True

        ' Paso 2.) Creamos el backup
        bAceptar = Me.ManejarCrearRespaldo()

        ' --------------
        ' Procesamos la función de aceptar
        ' --------------
        Return bAceptar

    End Function

    ''' <summary>
    ''' Runs four stages in order: confirm an overwrite, write the backup, save defaults, offer
    ''' email. Each stage runs only if the ones before it passed. A failed config save shows its own
    ''' message but leaves the result True, so the email step still runs.
    ''' </summary>
    Private Function ManejarCrearRespaldo() As Boolean
        ' --------------------------
        ' Variables
        ' --------------------------
        Dim bVerificadoBackup As Boolean = True
        Dim strNombreArchivo As String = String.Empty

        ' ------------------------
        ' Verificamos backups anteriores y construimos
        ' ------------------------
        ' calculamos el nombre para lanzar el error
        strNombreArchivo = Me.txtDirectorio.Text + Me.txtNombre.Text + ".bak"
        If Not Me.VerificarBackupsAnteriores(strNombreArchivo) Then
            bVerificadoBackup = False
        End If

        ' ------------------------
        ' salvamos el archivo
        ' ------------------------
        If bVerificadoBackup Then
            If Not Me.ManejarSalvarRespaldoADisco(strNombreArchivo) Then
                bVerificadoBackup = False
            End If
        End If

        ' ------------------------------------
        ' Actualizamos informacion existente en bbdd
        ' ------------------------------------
        If bVerificadoBackup Then
            Me.ManejarSalvarConfigSistema(strNombreArchivo)
        End If

        ' ------------------------
        ' Visualizamos enviar email
        ' ------------------------
        If bVerificadoBackup Then
            ' The email combo is filled even when hidden, so SelectedItem is set.
            ' ManejarVisualizarEnviarRespaldoPorEmail also exits on its own when the email flag is
            ' off.
            If CBool(cboEnviarEmail.SelectedItem.ItemTag) Then
                Me.ManejarVisualizarEnviarRespaldoPorEmail(strNombreArchivo)
            End If
        End If

        ' ----------
        ' resultado
        ' ----------
        Return bVerificadoBackup

    End Function

    ''' <summary>
    ''' Writes the last-used path, the overwrite choice, the email choice and the description as one
    ''' ReadCommitted transaction, so either all of them are saved or none. Without the email flag
    ''' the transaction commits with nothing written. Any failure rolls back and shows text 16006
    ''' with the innermost exception message. Dispose in Finally runs on both paths.
    ''' </summary>
    Private Sub ManejarSalvarConfigSistema(ByVal strFileName As String)
        Dim tra As CysaTo.HelperClasses.Transaction = Nothing

        tra = New CysaTo.HelperClasses.Transaction(IsolationLevel.ReadCommitted, "EditarConfigSistemaBBDDRespaldo")

        Try
            ' salvamos el archivo
            If Me._bIncluirEnviarEmail Then
                ' --------------
                ' Defecto nombre y archivo
                ' --------------
                SoporteConfigSistema.EditarConfigSistemaItem(enDBConfigSistema.BBDDRespaldoPorDefectoArchivo, strFileName, tra)
                ' Written as "1" or "0", the exact values the Inicializar methods compare against.
                SoporteConfigSistema.EditarConfigSistemaItem(enDBConfigSistema.BBDDRespaldoPorDefectoVerificarSobreescribir, Convert.ToString(IIf(CBool(Me.cboSobreescribir.SelectedItem.ItemTag), "1", "0")), tra)
                If Me._bIncluirEnviarEmail Then
                    ' --------------
                    ' Enviar por email (*) debe tener un email valido
                    ' --------------
                    SoporteConfigSistema.EditarConfigSistemaItem(enDBConfigSistema.BBDDRespaldoPorDefectoEnviarPorEmail, Convert.ToString(IIf(CBool(Me.cboEnviarEmail.SelectedItem.ItemTag), "1", "0")), tra)
                End If
                ' Stored trimmed, the same form that is written into the backup set description.
                SoporteConfigSistema.EditarConfigSistemaItem(enDBConfigSistema.BBDDRespaldoPorDefectoDescripcion, Me.txtDescripcion.Text.Trim, tra)
            End If

            ' salvamos transaction
            tra.Commit()

        Catch ex As Exception
            ' error al salvar
            tra.Rollback()
            AyudaPantalla.MostrarMensajeModal(Me, Me.Header, SoporteDeIdiomas.TomarTextoConArgs(16006, Environment.NewLine + Environment.NewLine + TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, "", "", "")

        Finally
            tra.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Writes the backup on a worker thread while the modal wait screen is up. After the worker
    ''' closes that screen, its BaseThreadExitoso and MsjError decide whether success text 79618 or
    ''' error text 79619 is shown. The returned Boolean matches the message shown.
    ''' </summary>
    Private Function ManejarSalvarRespaldoADisco(ByVal strNombreArchivo As String) As Boolean
        ' -----------
        ' Variables
        ' -----------
        Dim bSalvarExitoso As Boolean = False
        Dim msjError As String = String.Empty
        ' ----------------
        ' en espera
        ' ----------------
        Dim frmEnEspera As frmEspera = Nothing
        Dim threadSalvarABBDDRespaldo As ThreadSalvarRespaldoADisco = Nothing
        Dim thdSalvarABBDDRespaldo As Threading.Thread = Nothing

        msjError = String.Empty

        ' -------------------------------
        ' En ESPERA
        ' -------------------------------

        ' -------------------
        ' spinerAnimado
        ' -------------------
        frmEnEspera = AyudaPantalla.CrearMensajeEspera(Me, SoporteDeIdiomas.TomarTexto(78005))
        ' thread
        threadSalvarABBDDRespaldo = New ThreadSalvarRespaldoADisco(frmEnEspera, strNombreArchivo, CBool(Me.cboSobreescribir.SelectedItem.ItemTag), Me.txtDescripcion.Text.Trim)
        ' activamos thread
        thdSalvarABBDDRespaldo = New Threading.Thread(AddressOf threadSalvarABBDDRespaldo.IniciarThread)
        ' The thread starts before ShowDialog, so the results below are read only after the worker
        ' has finished and closed the wait screen.
        thdSalvarABBDDRespaldo.Start()
        ' activamos dialogEnEspera
        frmEnEspera.ShowDialog(Me)

        If threadSalvarABBDDRespaldo.BaseThreadExitoso Then

            AyudaPantalla.MostrarMensajeModal(Me, Me.Header, SoporteDeIdiomas.TomarTexto(79618), frmMsgBox.enMsgBoxTipo.Information, frmMsgBox.enMsgBoxBotones.OK, "", "", "")
            bSalvarExitoso = True

        Else
            ' Error
            msjError = Environment.NewLine + Environment.NewLine + threadSalvarABBDDRespaldo.MsjError
            AyudaPantalla.MostrarMensajeModal(Me, Me.Header, SoporteDeIdiomas.TomarTextoConArgs(79619, msjError), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, "", "", "")
            bSalvarExitoso = False
        End If

        ' -------------------------
        ' destruimos thread
        ' -------------------------
        thdSalvarABBDDRespaldo = Nothing
        threadSalvarABBDDRespaldo = Nothing
        ' Disposal errors are ignored, so the result already computed is still returned.
        If frmEnEspera IsNot Nothing Then
            Try
                frmEnEspera.Dispose()
                frmEnEspera = Nothing
            Catch
                ' no pasa nada
            End Try
        End If


        Return bSalvarExitoso

    End Function

    ''' <summary>
    ''' Exits without sending when the email flag is off. It also exits when the connected user
    ''' fails SoporteEmail.ValidarEnviarEmail, showing that check's message as a warning. Otherwise
    ''' it opens frmEmailEnviar modally with the full path and the bare file name, then disposes it.
    ''' </summary>
    Private Sub ManejarVisualizarEnviarRespaldoPorEmail(ByVal strFileName As String)
        ' -----------------
        ' Variables
        ' -----------------
        Dim frmEmail As frmEmailEnviar = Nothing
        Dim strMsjErrorEmail As String = String.Empty

        ' -----------------------------------------------
        ' Verificamos si se debe enviar por email
        ' -----------------------------------------------
        If Not Me._bIncluirEnviarEmail Then
            Exit Sub
        End If

        If Not SoporteEmail.ValidarEnviarEmail(SistemaPreferencias.UsuarioConectado.Usuario, strMsjErrorEmail) Then
            AyudaPantalla.MostrarMensajeModal(Me, Me.Header, strMsjErrorEmail, frmMsgBox.enMsgBoxTipo.Advertencia, frmMsgBox.enMsgBoxBotones.OK, "", "", "")
            Exit Sub
        End If

        ' -----------------
        ' Enviar a frm
        ' -----------------
        frmEmail = New frmEmailEnviar(strFileName, IO.Path.GetFileName(strFileName))

        ' ----------------------------------------------------------
        ' visualizamos el envio de email
        ' ----------------------------------------------------------
        frmEmail.ShowDialog(Me)

        ' ----------------------------------------------------------
        ' destruimos
        ' ----------------------------------------------------------
        frmEmail.Dispose()

    End Sub

#Region "Salvar archivo en forma simple (visualizaciones)"
    ''' <summary>
    ''' Append mode never asks for confirmation. Overwrite mode asks Yes/No only when the last check
    ''' counted sets, naming the file and the count. For example, overwrite with 3 sets asks, and
    ''' continues only on Si. Overwrite with 0 sets, such as a new file, continues without asking.
    ''' </summary>
    Private Function VerificarBackupsAnteriores(ByVal strFileName As String) As Boolean
        ' -----------------
        ' Variables
        ' -----------------
        Dim bContinuarGrabarFile As Boolean = False
        Dim iResultado As enResultadoDePantalla = enResultadoDePantalla.Nada

        ' 1.) Verificamos sobreescribir
        ' ------------------------------
        If Not CBool(Me.cboSobreescribir.SelectedItem.ItemTag) Then
            bContinuarGrabarFile = True
        End If

        ' 2.) verificamos si se hubiere llevado archivo debemos ebtener todos los documentos contenidos
        ' ----------------------------------------------------------------------------------------------
        If Not bContinuarGrabarFile Then
            If Me._iNumeroRespaldosSet > 0 Then
                iResultado = AyudaPantalla.MostrarMensajeModal(Me, Me.Header, SoporteDeIdiomas.TomarTextoConArgs(79620, Path.GetFileName(strFileName), Me._iNumeroRespaldosSet.ToString), frmMsgBox.enMsgBoxTipo.Pregunta, frmMsgBox.enMsgBoxBotones.SiNo, "", "", "")
                ' The second = is a comparison, so this assigns True only when the user answered
                ' Si.
                bContinuarGrabarFile = iResultado = enResultadoDePantalla.Si
            Else
                bContinuarGrabarFile = True
            End If
        End If

        ' ---------------------------------------
        ' dejamos nombre
        ' ---------------------------------------
        Return bContinuarGrabarFile

    End Function

#End Region

#End Region

#Region "Clases Internas"

    ''' <summary>
    ''' Worker that writes the backup. The constructor captures every input, IniciarThread is the
    ''' thread entry, and the outcome is left in BaseThreadExitoso and MsjError for the UI thread to
    ''' read after the wait screen closes.
    ''' </summary>
    Private Class ThreadSalvarRespaldoADisco
        Inherits BaseThread

        ' -------------------
        ' Variables
        ' -------------------
        Private _frmEspera As frmEspera = Nothing
        Private _strNombreArchivo As String = String.Empty
        Private _bSobreescribir As Boolean = False
        Private _strDescripcion As String = String.Empty

        ' -------------------------
        ' constructor
        ' -------------------------
        Public Sub New(ByVal frmEspera As frmEspera, ByVal strNombreArchivo As String, ByVal bSobreescribir As Boolean, ByVal strDescripcion As String)
            ' ---------------------------
            ' Variables de funcion
            ' ---------------------------
            Me._frmEspera = frmEspera
            Me._strNombreArchivo = strNombreArchivo
            Me._bSobreescribir = bSobreescribir
            Me._strDescripcion = strDescripcion

        End Sub

        ' ------------------------------------
        ' ManejarSalvarRespaldoADisco ( metodo interno del thread)
        ' ------------------------------------
        Private Sub ManejarSalvarRespaldoADisco()
            ' ---------------
            ' Variables
            ' ---------------
            Dim backup As Microsoft.SqlServer.Management.Smo.Backup = Nothing
            Dim backupDeviceItem As Microsoft.SqlServer.Management.Smo.BackupDeviceItem = Nothing
            Dim database As Microsoft.SqlServer.Management.Smo.Database = Nothing
            Dim server As Microsoft.SqlServer.Management.Smo.Server = Nothing

            ' -------------------------------
            ' En ESPERA
            ' -------------------------------
            Dim strMsjErrorContenidoPdf As String = String.Empty
            ' Starts as the final file name. It changes to a temporary name only when overwriting
            ' a file that already exists, and then the old file is replaced only after SqlBackup
            ' has finished without an exception.
            Dim strArchivoDestino As String = Me._strNombreArchivo

            Try

                ' With overwrite chosen and an existing file, the backup is written to a
                ' temporary file that replaces the existing one only after it succeeds.
                ' Otherwise the new set is appended after the sets already in the file.
                If Me._bSobreescribir And File.Exists(Me._strNombreArchivo) Then
                    ' For example, Datos.bak is written as Datos.bak.tmp. A temporary file left by
                    ' an earlier failed run is deleted first.
                    strArchivoDestino = Me._strNombreArchivo + ".tmp"
                    If File.Exists(strArchivoDestino) Then
                        File.Delete(strArchivoDestino)
                    End If
                End If

                server = New Microsoft.SqlServer.Management.Smo.Server(".\DALNENIA")
                database = server.Databases("GestiónTesoreria")
                backup = New Microsoft.SqlServer.Management.Smo.Backup
                backup.Action = Microsoft.SqlServer.Management.Smo.BackupActionType.Database
                backup.BackupSetDescription = Me._strDescripcion.Trim
                ' The set name is built from text 78002 and the current short date and time. The
                ' description is the trimmed text from the form.
                backup.BackupSetName = SoporteDeIdiomas.TomarTextoConArgs(78002, CalendarioInfo.ObtenerFechaCortoYTiempo(Now))
                backup.Database = "GestiónTesoreria"

                ' True starts new media and False appends.
                backup.Initialize = Me._bSobreescribir
                ' Not incremental, so every set written is a full database backup, and log
                ' truncation is set to TruncateOnly.
                backup.Incremental = False
                backup.ExpirationDate = Nothing
                backup.LogTruncation = Microsoft.SqlServer.Management.Smo.BackupTruncateLogType.TruncateOnly

                'declare a BackupDeviceItem by supplying the backup device file name in the constructor, and the type of device is a file
                backupDeviceItem = New Microsoft.SqlServer.Management.Smo.BackupDeviceItem(strArchivoDestino, Microsoft.SqlServer.Management.Smo.DeviceType.File)

                ' Add the device to the Backup object.
                backup.Devices.Add(backupDeviceItem)

                ' Runs synchronously on this worker thread. The instance itself writes the file,
                ' so the path must be reachable from the local instance.
                backup.SqlBackup(server)

                ' Reached only in the temporary-file case and only after SqlBackup succeeded. The
                ' old file is deleted and the new one moved into its place. If SqlBackup throws,
                ' the old file stays untouched.
                If Not strArchivoDestino.Equals(Me._strNombreArchivo) Then
                    File.Delete(Me._strNombreArchivo)
                    File.Move(strArchivoDestino, Me._strNombreArchivo)
                End If

                MyBase.BaseThreadExitoso = True

            Catch ex As Exception
                ' Keeps only the innermost exception message, which ManejarSalvarRespaldoADisco
                ' shows after the wait screen closes.
                MyBase.MsjError = DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
                MyBase.BaseThreadExitoso = False
            End Try

        End Sub


        ''' <summary>
        ''' Entrada del hilo: escribe el respaldo, deja el resultado en BaseThread y cierra la
        ''' pantalla de espera.
        ''' </summary>
        Public Overrides Sub IniciarThread()
            ' The results are final before MataMe, so the UI thread reads a finished outcome once
            ' ShowDialog returns.
            MyBase.BaseThreadCorriendo = True
            Me.ManejarSalvarRespaldoADisco()
            MyBase.BaseThreadCorriendo = False

            ' La pantalla de espera se cierra en su propio hilo. Si aun no se ha mostrado, MataMe
            ' solo deja la marca de cierre y la pantalla se cierra al mostrarse.
            _frmEspera.MataMe(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>
    ''' Worker that lists the sets in a backup file for the viewer. The list is exposed through
    ''' Respaldos once IniciarThread has run.
    ''' </summary>
    Private Class ThreadObtenerBackupSets
        Inherits BaseThread

        ' -------------------
        ' Variables
        ' -------------------
        Private _frmEspera As frmEspera = Nothing
        Private _strNombreArchivo As String = String.Empty
        Private _lsBackups As List(Of DDBBBackupSetInfo) = Nothing

        ' -------------------------
        ' constructor
        ' -------------------------
        Public Sub New(ByVal frmEspera As frmEspera, ByVal strNombreArchivo As String)
            ' ---------------------------
            ' Variables de funcion
            ' ---------------------------
            Me._frmEspera = frmEspera
            Me._strNombreArchivo = strNombreArchivo

        End Sub

        ' ------------------------------------
        ' ObtenerBackupSets ( metodo interno del thread)
        ' ------------------------------------
        Private Function ObtenerBackupSets() As List(Of DDBBBackupSetInfo)
            ' ---------------
            ' Variables
            ' ---------------
            Dim lsBackupSets As List(Of DDBBBackupSetInfo) = Nothing
            Dim server As Microsoft.SqlServer.Management.Smo.Server = Nothing
            Dim restoreManager As Microsoft.SqlServer.Management.Smo.Restore = Nothing

            Dim dtBackupSets As DataTable = Nothing

            ' Starts from an empty list, and any failure returns a new empty list, so the caller
            ' always gets a list and never Nothing.
            lsBackupSets = New List(Of DDBBBackupSetInfo)

            Try
                server = New Microsoft.SqlServer.Management.Smo.Server(".\DALNENIA")
                restoreManager = New Microsoft.SqlServer.Management.Smo.Restore
                restoreManager.Devices.AddDevice(Me._strNombreArchivo, Microsoft.SqlServer.Management.Smo.DeviceType.File)
                dtBackupSets = restoreManager.ReadBackupHeader(server)

                ' Armamos lista
                For Each drBackup As DataRow In dtBackupSets.Rows
                    ' Each header row becomes one entry with its name, description, size and
                    ' position within the file. A row whose values cannot be converted throws, and
                    ' the Catch then discards every row read so far.
                    lsBackupSets.Add(New DDBBBackupSetInfo( _
                    drBackup.Item("BackupName").ToString, _
                    drBackup.Item("BackupDescription").ToString, _
                    Convert.ToInt64(drBackup.Item("BackupSize")), _
                    Convert.ToInt32(drBackup.Item("Position"))))
                Next

            Catch
                lsBackupSets = New List(Of DDBBBackupSetInfo)
            End Try

            Return lsBackupSets

        End Function

        ' Propiedades
        Public ReadOnly Property Respaldos() As List(Of DDBBBackupSetInfo)
            Get
                ' Nothing until IniciarThread assigns it. The form reads it only after the wait
                ' screen closes.
                Return Me._lsBackups
            End Get
        End Property


        ''' <summary>
        ''' Entrada del hilo: lee los juegos de respaldo del archivo y cierra la pantalla de espera.
        ''' </summary>
        Public Overrides Sub IniciarThread()
            MyBase.BaseThreadCorriendo = True
            Me._lsBackups = Me.ObtenerBackupSets()
            ' Always set to True. A failed read shows up only as an empty list, which the viewer
            ' then displays.
            MyBase.BaseThreadExitoso = True
            MyBase.BaseThreadCorriendo = False

            ' La pantalla de espera se cierra en su propio hilo. Si aun no se ha mostrado, MataMe
            ' solo deja la marca de cierre y la pantalla se cierra al mostrarse.
            _frmEspera.MataMe(Me, EventArgs.Empty)
        End Sub
    End Class

#End Region

End Class
