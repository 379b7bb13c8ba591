' Lets the user pick an exported company file (*.emx), read it into an EspejoEmpresa on a worker
' thread, and import it either as a new company or over an existing one chosen in cboEmpresa. The
' constructor lays out and fills the controls; the file button loads _espejoEmpresa and sets the
' two file flags; Validar, LlevarEmpresaNombre and Aceptar all read those flags and the selected
' combo item. Aceptar asks for confirmations and then calls ImportarEmpresa, which runs
' ThreadImportarEmpresa behind a modal wait screen. Each worker thread closes the wait screen with
' MataMe, which ends the blocking ShowDialog so the UI thread can read the thread's result. The
' caller reads the outcome through IDEmpresaImportado and IDEmpresaSobreescribir.
Imports CysaTo.EntityClasses
Imports CysaTo.CollectionClasses
Imports RalvoNia
Imports GTAccesoCapaDatosSoporte
Imports QuameDor
Imports MimeNix
Imports MitaVo
Imports System.IO
Imports System.Threading
Imports AlroVio
Imports GTExportarImportar


''' <summary>
''' Import screen. The combo item with ItemID -99, added first by InicializarEmpresa, means "create
''' a new company"; any other item means overwrite that company, and most of the enable, required
''' and validation logic branches on this test.
''' </summary>
Public Class frmEmpresaImportar
    Inherits frmBase

#Region "Declaraciones"

    Private _bCerrarSistema As Boolean = False
    Private _strMsjErrorVerificacion As String = String.Empty
    ''' <summary>
    ''' Set only after a successful import, from the mirror's IDEmpresaNuevo; it stays -1 if the
    ''' form closes without importing.
    ''' </summary>
    Private _iIDEmpresaImportado As Integer = -1
    ''' <summary>
    ''' After a successful import this holds the ItemID of the overwritten company, or -1 when a new
    ''' company was created.
    ''' </summary>
    Private _IDEmpresaSobreescribir As Integer = -1
    ''' <summary>
    ''' True once the dialog has returned OK, even if the file then proved missing or unreadable;
    ''' the catch in the file handler resets it to False.
    ''' </summary>
    Private _bArchivoSeleccionado As Boolean = False
    ''' <summary>
    ''' True only when the file exists and ThreadLeerExportarArchivo read it successfully. Validar
    ''' and LlevarEmpresaNombre require both flags together.
    ''' </summary>
    Private _bArchivoCorrecto As Boolean = False
    ''' <summary>
    ''' Replaced by a fresh instance each time the dialog returns OK, and by the thread's mirror
    ''' when the read succeeds. Aceptar and ImportarEmpresa read it, so they depend on a file having
    ''' been loaded first.
    ''' </summary>
    Private _espejoEmpresa As GTExportarImportar.EspejoEmpresa = Nothing

#End Region 'Declaraciones

#Region "Declaraciones Types"


#End Region 'Declaraciones Types

#Region "Constructors"

    ''' <summary>
    ''' The order matters. Fonts and fixed sizes are set before positions are computed from control
    ''' widths and heights. cboEmpresa is filled and its sentinel selected before
    ''' LlevarEmpresaNombre reads SelectedItem. EsInitializado is set last so that the handlers
    ''' ignore the selection change raised while the combo is being filled.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla.Normal

        InicializarPantalla()
        InicializarControlesPresentacionVisual()
        InicializarControlesPosicion()
        InicializarEventosDePantalla()
        InicializarControles()
        InicializarCamposTitulos()
        InicializarValidacion()

        LlevarEmpresaNombre()

        EsInitializado = True
    End Sub

    Private Sub InicializarPantalla()
        PermiteCambiarTamano = False
        PermiteCerrar = True
        IgnorarIsDirty = True

        PantallaBackgroundPaint = New DorraVik.BackgroundSkinPantellaStandard
        Me.Header = SoporteDeIdiomas.TomarTexto(48200)
        Me.HeaderImage = My.Resources.EmpresaImportar_48x48

    End Sub

    Private Sub InicializarControlesPresentacionVisual()
        Dim fuenteCampos As Font = Nothing
        Dim CampoTamano As Integer = -1
        Dim CamposTextoTamano As Integer = -1
        Dim CampoTamanoItem As Integer = -1

        ' Escalar Tamanos
        fuenteCampos = DorraVik.SchemaFuente.FuenteCamposContenido

        CampoTamano = DorraVik.SchemaFuente.CampoTamano
        CamposTextoTamano = DorraVik.SchemaFuente.CamposContenidoTextoTamano
        CampoTamanoItem = DorraVik.SchemaFuente.CampoTamanoItem

        Me.txtArchivo.Font = fuenteCampos
        Me.btnSeleccionarArchivo.Font = fuenteCampos
        Me.cboEmpresa.Font = fuenteCampos
        Me.cbcEmpresaAdministrador.Font = fuenteCampos
        Me.txtEmpresa.Font = fuenteCampos
        Me.txtNotas.Font = fuenteCampos


        Me.txtArchivo.Height = CampoTamano
        Me.btnSeleccionarArchivo.FixedSize = New System.Drawing.Size(CampoTamano + 8, CampoTamano)
        ' Corner radius is half the field height less 6. For example, CampoTamano 26 gives 10; for
        ' 27, Convert.ToInt32 rounds 10.5 to the even value 10.
        Me.btnSeleccionarArchivo.OverrideRadius(Convert.ToInt32((CampoTamano - 6) / 2))
        Me.cboEmpresa.HeightFixed = CampoTamano
        Me.cbcEmpresaAdministrador.HeightFixed = CampoTamano
        Me.txtEmpresa.Height = CampoTamano
        Me.txtNotas.Height = CampoTamano

        ' Larger text gets three lines and smaller text four. A size of 14 gives 8 + 42 = 50; a
        ' size of 10 gives 8 + 40 = 48.
        If CamposTextoTamano > 12 Then
            Me.txtNotas.Height = 8 + CamposTextoTamano * 3
        Else
            Me.txtNotas.Height = 8 + CamposTextoTamano * 4
        End If

        Me.cboEmpresa.ItemHeight = CampoTamanoItem
        Me.cbcEmpresaAdministrador.ItemHeight = CampoTamanoItem
    End Sub

    ''' <summary>
    ''' Every row ends at the same right edge, iXpos*2 + 450 + iOffset. With iXpos 10 and iOffset 5
    ''' this is 475, and the form width is 495, leaving another 2*iXpos as the right margin.
    ''' </summary>
    Private Sub InicializarControlesPosicion()
        Dim iYposActual As Integer = -1
        Dim iXpos As Integer = -1
        Dim iAnchoCampos As Integer = -1
        Dim iAltoCampos As Integer = -1
        Dim iOffset As Integer = -1
        Dim iAnchoControl As Integer = -1
        Dim iAltoBotones As Integer = -1

        iAnchoControl = 225

        iYposActual = Me.PantallaBackgroundPaint.CabeceraLineaTope + DorraVik.SchemaFuente.PantallaBorde _
                    + DorraVik.SchemaFuente.CamposTitulosFuenteTamano

        iXpos = DorraVik.SchemaFuente.PantallaBorde

        iOffset = DorraVik.SchemaFuente.PantallaControlesIncrHorz

        iAltoCampos = DorraVik.SchemaFuente.CampoIncrementoVerticalConCabecera

        iAltoBotones = DorraVik.SchemaFuente.BotoneHeight

        Me.txtArchivo.Top = iYposActual
        Me.txtArchivo.Left = iXpos * 2
        ' The file box takes the button's current width away from the two-column width, so the
        ' button's size must already be set by InicializarControlesPresentacionVisual before this
        ' runs.
        Me.txtArchivo.Width = iAnchoControl * 2 - Me.btnSeleccionarArchivo.Width
        Me.txtArchivo.Enabled = False

        Me.btnSeleccionarArchivo.Top = iYposActual
        Me.btnSeleccionarArchivo.Left = Me.txtArchivo.Left + Me.txtArchivo.Width + iOffset
        Me.btnSeleccionarArchivo.Enabled = True

        ' Second row: the name box is on the left and the target company combo sits beside it,
        ' shifted right by the box width plus iOffset.
        Me.txtEmpresa.Top = iYposActual + iAltoCampos
        Me.txtEmpresa.Left = iXpos * 2
        Me.txtEmpresa.Width = iAnchoControl
        Me.txtEmpresa.Enabled = False

        Me.cboEmpresa.Top = iYposActual + iAltoCampos
        Me.cboEmpresa.Left = Me.txtEmpresa.Left + Me.txtEmpresa.Width + iOffset
        Me.cboEmpresa.Width = iAnchoControl
        Me.cboEmpresa.Enabled = True

        Me.cbcEmpresaAdministrador.Top = iYposActual + iAltoCampos * 2
        Me.cbcEmpresaAdministrador.Left = iXpos * 2
        Me.cbcEmpresaAdministrador.Width = iAnchoControl * 2 + iOffset * 1
        Me.cbcEmpresaAdministrador.Enabled = True

        Me.txtNotas.Top = iYposActual + iAltoCampos * 3
        Me.txtNotas.Left = iXpos * 2
        Me.txtNotas.Width = iAnchoControl * 2 + iOffset * 1
        Me.txtNotas.Enabled = False

        Me.Width = iXpos * 4 + iAnchoControl * 2 + iOffset * 1
        ' The form height runs down to the bottom of the notes box, then adds room for the button
        ' row and a margin of three borders.
        Me.Height = Me.txtNotas.Top + Me.txtNotas.Height + iAltoBotones + (iXpos * 3)
    End Sub

    Private Sub InicializarCamposTitulos()
        PantallaBackgroundPaint.LlevarTextoTitulo(txtArchivo, SoporteDeIdiomas.TomarTexto(78400), True)
        ttBase.SetToolTip(btnSeleccionarArchivo, SoporteDeIdiomas.TomarTexto(13006))
        PantallaBackgroundPaint.LlevarTextoTitulo(txtEmpresa, SoporteDeIdiomas.TomarTexto(12061), False)
        PantallaBackgroundPaint.LlevarTextoTitulo(cboEmpresa, SoporteDeIdiomas.TomarTexto(12007), True)
        PantallaBackgroundPaint.LlevarTextoTitulo(cbcEmpresaAdministrador, SoporteDeIdiomas.TomarTexto(12060), True)
        PantallaBackgroundPaint.LlevarTextoTitulo(txtNotas, SoporteDeIdiomas.TomarTexto(12014), False)
    End Sub

    Private Sub InicializarValidacion()

        'Tipos de validaciones
        CampoValidacionAgregar(New CampoValidacionTextBox(Me, Me.errProveedor, CampoValidacionBase.enValidacionTipo.validaSoloRequerido, _
                               txtArchivo, 78400, True), True)
        CampoValidacionAgregar(New CampoValidacionBotone(Me, Me.errProveedor, btnSeleccionarArchivo, 13006), True)
        CampoValidacionAgregar(New CampoValidacionTextBox(Me, Me.errProveedor, CampoValidacionBase.enValidacionTipo.validaSoloRequerido, _
                               txtEmpresa, 12061, True, 49), True)
        CampoValidacionAgregar(New CampoValidacionComboBoxDropDownList(Me, Me.errProveedor, cboEmpresa, 12007, False, True), True)
        CampoValidacionAgregar(New CampoValidacionComboBoxCheck(Me, Me.errProveedor, cbcEmpresaAdministrador, 12060, True), True)
        CampoValidacionAgregar(New CampoValidacionTextBoxMultiline(Me, Me.errProveedor, CampoValidacionBase.enValidacionTipo.validaSoloRequerido, _
                               txtNotas, 12014, False), True)
    End Sub

    Private Sub InicializarEventosDePantalla()
        AddHandler Me.btnSeleccionarArchivo.OnButtonClicked, AddressOf _btnSeleccionarArchivoOnButtonClicked
        AddHandler Me.cboEmpresa.OnSelectedItemChanged, AddressOf Me._cboEmpresasOnSelectedItemChanged
    End Sub

    Private Sub InicializarControles()
        InicializarEmpresa()
        InicializarEmpresaAdministradores()
        InicializarVarias()
    End Sub

    ''' <summary>
    ''' Fills the target combo. The first item, with ItemID -99, stands for a new company. Each
    ''' company item keeps its EmpresaEntity as a tag for later casts, and inactive companies are
    ''' shown in brackets.
    ''' </summary>
    Private Sub InicializarEmpresa()
        Dim col As EmpresaCollection = Nothing
        Dim e As EmpresaEntity = Nothing
        Dim iPos As Integer = -1

        cboEmpresa.BeginUpdate()

        cboEmpresa.Clear()

        col = SoporteEmpresas.ObtenerEmpresas(False, AlroVio.SistemaPreferencias.UsuarioConectado.Usuario.Idusuario)

        iPos = cboEmpresa.AgregarItem(New SimpleItem(-1, SoporteDeIdiomas.TomarTexto(48600), -99))

        For Each e In col

            If Not e.EsActivoEmpresa Then
                cboEmpresa.AgregarItem(New SimpleItem(-1, "[" & e.NombreEmpresa & "]", e.Idempresa, e))
            Else
                cboEmpresa.AgregarItem(New SimpleItem(-1, e.NombreEmpresa, e.Idempresa, e))
            End If
        Next

        cboEmpresa.EndUpdate()

        ' Selecting the sentinel here happens while EsInitializado is still False, so
        ' _cboEmpresasOnSelectedItemChanged returns at once and the constructor applies the
        ' dependent state itself.
        If iPos >= 0 Then
            cboEmpresa.SelectedIndex = iPos
        End If
    End Sub

    ''' <summary>
    ''' Lists users who have edit permission on companies as checkable items. Each item's tag is a
    ''' UsuarioEntity, which LlevarAdministradoresSeleccionados casts to get Idusuario.
    ''' </summary>
    Private Sub InicializarEmpresaAdministradores()
        Dim col As UsuarioCollection = Nothing
        Dim e As UsuarioEntity = Nothing

        cbcEmpresaAdministrador.NingunItemSeleccionadoText = "(" & SoporteDeIdiomas.TomarTexto(17002) & ")"

        cbcEmpresaAdministrador.NroItemsMostrar = 8
        cbcEmpresaAdministrador.BeginUpdate()
        cbcEmpresaAdministrador.Clear()
        ' Only real users can be checked, because no "all" entry is shown.
        cbcEmpresaAdministrador.ItemTodosMostrar = False

        col = SoporteEmpresas.ObtenerUsuariosTienePermisoEditarEmpresa(False)

        For Each e In col
            cbcEmpresaAdministrador.AgregarItem(-1, e.NombreUsuario, e.Idusuario, False, e)
        Next

        cbcEmpresaAdministrador.EndUpdate()
    End Sub

    Private Sub InicializarVarias()
        Me.txtNotas.Text = String.Empty
    End Sub

#End Region 'Constructors


#Region "Properties"


    Public ReadOnly Property CerrarSistema() As Boolean
        Get
            Return _bCerrarSistema
        End Get
    End Property

    Public ReadOnly Property IDEmpresaImportado() As Integer
        Get
            Return _iIDEmpresaImportado
        End Get
    End Property

    Public ReadOnly Property IDEmpresaSobreescribir() As Integer
        Get
            Return _IDEmpresaSobreescribir
        End Get
    End Property


#End Region 'Properties

#Region "Methods"


    Protected Overrides Sub OpcionSelected(ByVal iNroDeOpcion As Integer)
        Dim iOpcionNro As Integer = iNroDeOpcion
    End Sub

    ''' <summary>
    ''' When no file has been read correctly, validation fails straight away without running the
    ''' field checks.
    ''' </summary>
    Protected Overrides Function Validar() As Boolean
        Dim bOK As Boolean = True
        Dim resultado As enResultadoDePantalla = enResultadoDePantalla.Nada
        Dim bCorrecto As Boolean = False
        Dim strMsj As String = String.Empty

        If _bArchivoSeleccionado And _bArchivoCorrecto Then
            bOK = CampoValidacionValidarPrimerNivel()

            ' Validar si la empresa ya existe
            If CampoValidacionPassedValidacion(Me.txtArchivo) And CampoValidacionPassedValidacion(Me.txtEmpresa) Then
                If Me.cboEmpresa.SelectedItem.ItemID = -99 And Not SoporteEmpresas.VerificaEmpresaNombreUnico(Me.txtEmpresa.Text, -1) Then
                    CampoValidacionSetError(Me.txtEmpresa, SoporteDeIdiomas.TomarTexto(47602))
                    bOK = False
                End If
            End If
        Else
            bOK = False
        End If

        Return bOK
    End Function

    ''' <summary>
    ''' Each step runs only while bOK is still True, so the first refusal skips every later question
    ''' and the import.
    ''' </summary>
    Protected Overrides Function Aceptar() As Boolean
        Dim bOK As Boolean = True
        Dim resultado As enResultadoDePantalla = enResultadoDePantalla.Nada
        Dim bCorrecto As Boolean = False
        Dim bCrearUsuariosEmpresaMaster As Boolean = False

        ' Si es sobreescribir una empresa presentar advertencias
        If bOK AndAlso Me.cboEmpresa.SelectedItem.ItemID <> -99 Then
            resultado = AyudaPantalla.MostrarMensajeModal(Me, Me.Header, SoporteDeIdiomas.TomarTextoConArgs(49608, Me.txtEmpresa.Text), _
                                                          frmMsgBox.enMsgBoxTipo.Pregunta, _
                                                          frmMsgBox.enMsgBoxBotones.SiNo, "", "", "")

            If resultado = enResultadoDePantalla.No Then
                bOK = False
            End If
        End If

        If bOK AndAlso Me.cboEmpresa.SelectedItem.ItemID <> -99 Then
            resultado = AyudaPantalla.MostrarMensajeModal(Me, Me.Header, SoporteDeIdiomas.TomarTextoConArgs(49609, Me.txtEmpresa.Text), _
                                                          frmMsgBox.enMsgBoxTipo.Advertencia, _
                                                          frmMsgBox.enMsgBoxBotones.SiNo, "", "", "")

            If resultado = enResultadoDePantalla.No Then
                bOK = False
            End If
        End If

        ' Si existen nuevos campos de usuario en la empresa master crear los campos
        If bOK AndAlso SoporteCamposDeUsuarios.VerificarExistenciaNuevosCamposDeUsuarioEmpresaMaster(_espejoEmpresa.CamposDeUsuarioEmpresaMasterComoListaString) Then

            resultado = AyudaPantalla.MostrarMensajeModal(Me, Me.Header, SoporteDeIdiomas.TomarTexto(49607), _
                                                          frmMsgBox.enMsgBoxTipo.Pregunta, _
                                                          frmMsgBox.enMsgBoxBotones.SiNoCancelar, "", "", "")

            Select Case resultado
                Case enResultadoDePantalla.Si
                    bCrearUsuariosEmpresaMaster = True
                Case enResultadoDePantalla.No
                    bCrearUsuariosEmpresaMaster = False
                Case enResultadoDePantalla.Cancel
                    ' Cancelar la importacion
                    bOK = False
            End Select

        End If

        ' Crear la Empresa
        If bOK Then
            bOK = ImportarEmpresa(bCrearUsuariosEmpresaMaster)
        End If

        Return bOK
    End Function

    ''' <summary>
    ''' Runs the import on a worker thread while the modal wait screen blocks the UI thread. It
    ''' returns True only when the worker reports success, and on success it records the resulting
    ''' company IDs.
    ''' </summary>
    Private Function ImportarEmpresa(ByVal bCrearCamposUsuarioEmpresaMaster As Boolean) As Boolean
        Dim bCorrecto As Boolean = False
        Dim frmEspera As frmEspera = Nothing
        Dim thCrearEmpresa As ThreadImportarEmpresa = Nothing
        Dim thCrearEmpresaExecuter As Thread = Nothing
        Dim strMsjInner As String = String.Empty

        Try
            frmEspera = AyudaPantalla.CrearMensajeEspera(Me, SoporteDeIdiomas.TomarTexto(48001))

            ' Seteo 
            _espejoEmpresa.Nombre = Me.txtEmpresa.Text.Trim

            ' Crear la empresa Nueva y Ejecutar (multihilo)
            If Me.cboEmpresa.SelectedItem.ItemID = -99 Then
                thCrearEmpresa = New ThreadImportarEmpresa(frmEspera, -1, _
                                        cbcEmpresaAdministrador.CheckedItemsComoIdList, bCrearCamposUsuarioEmpresaMaster, _
                                        _espejoEmpresa)
            Else
                thCrearEmpresa = New ThreadImportarEmpresa(frmEspera, Me.cboEmpresa.SelectedItem.ItemID, _
                                        cbcEmpresaAdministrador.CheckedItemsComoIdList, bCrearCamposUsuarioEmpresaMaster, _
                                        _espejoEmpresa)
            End If

            ' The thread starts before ShowDialog. If it finishes first, MataMe leaves the close
            ' mark and the wait screen closes as soon as it is shown.
            thCrearEmpresaExecuter = New Thread(AddressOf thCrearEmpresa.IniciarThread)
            thCrearEmpresaExecuter.Start()

            ' Esperar que termine el thread
            frmEspera.ShowDialog(Me)

            If thCrearEmpresa.BaseThreadExitoso Then
                bCorrecto = True
            Else
                bCorrecto = False
            End If

            If Not thCrearEmpresa.BaseThreadExitoso Then
                ' Shows the worker's own error text, which is either the import routine's message
                ' or the innermost exception message.
                AyudaPantalla.MostrarMensajeModal(Me, Me.Header, thCrearEmpresa.MsjError, _
                                                    frmMsgBox.enMsgBoxTipo.Error, _
                                                    frmMsgBox.enMsgBoxBotones.OK, "", "", "")
                bCorrecto = False
                Return bCorrecto
            Else
                AyudaPantalla.MostrarMensajeModal(Me, Me.Header, SoporteDeIdiomas.TomarTexto(49603), _
                                                frmMsgBox.enMsgBoxTipo.Information, _
                                                frmMsgBox.enMsgBoxBotones.OK, "", "", "")

                bCorrecto = True

                ' Taken from the mirror after the worker has finished with it.
                _iIDEmpresaImportado = _espejoEmpresa.IDEmpresaNuevo

                If Me.cboEmpresa.SelectedItem.ItemID <> -99 Then
                    _IDEmpresaSobreescribir = Me.cboEmpresa.SelectedItem.ItemID
                Else
                    _IDEmpresaSobreescribir = -1
                End If
                Return bCorrecto
            End If

        Catch ex As Exception
            ' Unexpected failures on the UI side show a generic message followed by the innermost
            ' exception text after a blank line.
            strMsjInner = System.Environment.NewLine & System.Environment.NewLine & TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            AyudaPantalla.MostrarMensajeModal(Me, Me.Header, SoporteDeIdiomas.TomarTexto(49606) & strMsjInner, _
                                              frmMsgBox.enMsgBoxTipo.Error, _
                                              frmMsgBox.enMsgBoxBotones.OK, "", "", "")
            bCorrecto = False
        Finally
            thCrearEmpresaExecuter = Nothing
            thCrearEmpresa = Nothing

            ' The wait screen is disposed on every path. Errors while closing it are ignored so
            ' they cannot replace the method's result.
            If frmEspera IsNot Nothing Then
                Try
                    frmEspera.Dispose()
                    frmEspera = Nothing
                Catch
                    ' Proceso de cierre
                End Try
            End If
        End Try

        Return bCorrecto
    End Function


#End Region 'Methods


#Region "Manejo de Controles de Usuario"


    ''' <summary>
    ''' Opens the file dialog and, if the user confirms, loads the file. There are three outcomes:
    ''' the path is empty or missing, the read fails, or the read succeeds. Each sets the flags and
    ''' the error on txtArchivo, then refreshes the name and notes. Cancelling the dialog leaves all
    ''' state unchanged.
    ''' </summary>
    Private Sub _btnSeleccionarArchivoOnButtonClicked(ByVal sender As MimeNix.GTBoton)
        If Not EsInitializado Then
            Return
        End If

        Dim resultado As Windows.Forms.DialogResult
        Dim abrirArchivo As Windows.Forms.OpenFileDialog = Nothing
        Dim thImportarExportarArchivoLeer As ThreadLeerExportarArchivo = Nothing
        Dim thThreadImportarExportarArchivoLeerExecuter As Thread = Nothing
        Dim strMsjUnhandledError As String = String.Empty
        Dim frmEspera As frmEspera = Nothing

        abrirArchivo = New Windows.Forms.OpenFileDialog

        'Comun
        abrirArchivo.Multiselect = False
        abrirArchivo.AddExtension = True
        abrirArchivo.DereferenceLinks = True
        abrirArchivo.ReadOnlyChecked = True
        abrirArchivo.ShowReadOnly = False
        abrirArchivo.ShowHelp = False
        abrirArchivo.SupportMultiDottedExtensions = True
        abrirArchivo.ValidateNames = True

        abrirArchivo.Filter = SoporteDeIdiomas.TomarTextoConArgs(48601, "(*.emx)|*.emx")
        abrirArchivo.FilterIndex = 0
        abrirArchivo.FileName = Me.txtArchivo.Text.Trim

        'Archivo
        abrirArchivo.CheckFileExists = False
        abrirArchivo.CheckPathExists = False

        Try
            resultado = abrirArchivo.ShowDialog(Me)

            If resultado = Windows.Forms.DialogResult.OK Then
                ' A new, empty mirror replaces the previous file's mirror, so a failed read cannot
                ' leave old data behind in the notes.
                _espejoEmpresa = New EspejoEmpresa

                If abrirArchivo.FileName.Trim.Length > 0 Then
                    Me.txtArchivo.Text = abrirArchivo.FileName.Trim

                    ' Repaints the form and its owner before the work starts, so they are drawn
                    ' while the wait screen is up.
                    Me.Cursor = Cursors.WaitCursor
                    Me.Refresh()
                    Me.Owner.Refresh()

                    If Not File.Exists(Me.txtArchivo.Text) Then
                        _bArchivoSeleccionado = True
                        _bArchivoCorrecto = False
                        CampoValidacionSetError(Me.txtArchivo, SoporteDeIdiomas.TomarTexto(49600))
                    Else
                        frmEspera = AyudaPantalla.CrearMensajeEspera(Me, SoporteDeIdiomas.TomarTexto(48000))

                        ' Leer el archivo (multihilo)
                        thImportarExportarArchivoLeer = New ThreadLeerExportarArchivo(frmEspera, Me.txtArchivo.Text)

                        thThreadImportarExportarArchivoLeerExecuter = New Thread(AddressOf thImportarExportarArchivoLeer.IniciarThread)
                        thThreadImportarExportarArchivoLeerExecuter.Start()

                        ' Esperar que termine el thread
                        frmEspera.ShowDialog(Me)

                        If thImportarExportarArchivoLeer.BaseThreadExitoso Then
                            _espejoEmpresa = thImportarExportarArchivoLeer.EspejoEmpresa
                            _bArchivoSeleccionado = True
                            _bArchivoCorrecto = True
                            CampoValidacionLimpiarError(Me.txtArchivo)
                        Else
                            _bArchivoSeleccionado = True
                            _bArchivoCorrecto = False
                            CampoValidacionSetError(Me.txtArchivo, thImportarExportarArchivoLeer.MsjError)
                        End If
                    End If
                Else
                    _bArchivoSeleccionado = True
                    _bArchivoCorrecto = False
                    CampoValidacionSetError(Me.txtArchivo, SoporteDeIdiomas.TomarTexto(49600))
                End If

                LlevarEmpresaNombre()
                LlevarEmpresaNotas()
            End If
        Catch ex As Exception
            ' Any exception marks no file as selected, so the name box falls back to its "no file"
            ' text and Validar fails.
            _bArchivoSeleccionado = False
            _bArchivoCorrecto = False
            LlevarEmpresaNombre()
            LlevarEmpresaNotas()
            CampoValidacionSetError(Me.txtArchivo, SoporteDeIdiomas.TomarTextoConArgs(49600, TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)))
        Finally
            thThreadImportarExportarArchivoLeerExecuter = Nothing
            thImportarExportarArchivoLeer = Nothing

            If frmEspera IsNot Nothing Then
                Try
                    frmEspera.Dispose()
                    frmEspera = Nothing
                Catch
                    ' Proceso de cierre
                End Try
            End If

            ' The cursor is reset on every path, including after an exception.
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Applies the target choice. The administrator checklist is enabled, titled and required only
    ''' for a new company. The name, notes and checked administrators are then refreshed to match.
    ''' </summary>
    Private Sub _cboEmpresasOnSelectedItemChanged(ByVal sender As MimeNix.GTComboBoxDropDownList, ByVal item As RalvoNia.SimpleItem)
        If Not EsInitializado Then
            Exit Sub
        End If

        Me.cbcEmpresaAdministrador.Enabled = (Me.cboEmpresa.SelectedItem.ItemID = -99)
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cbcEmpresaAdministrador, (Me.cboEmpresa.SelectedItem.ItemID = -99))
        CampoValidacionEsRequeridoLlevar(Me.cbcEmpresaAdministrador, (Me.cboEmpresa.SelectedItem.ItemID = -99))

        LlevarEmpresaNombre()
        LlevarEmpresaNotas()

        LlevarAdministradoresSeleccionados()

        Invalidate()

    End Sub

    ''' <summary>
    ''' For an existing company, collects the IDs of its users marked as company administrators and
    ''' checks exactly those users in the list. For example, admins {3, 7} and list users 3, 5 and 7
    ''' check 3 and 7 only. With the sentinel the list is empty, so every item is unchecked.
    ''' </summary>
    Private Sub LlevarAdministradoresSeleccionados()
        Dim empresaSeleccionada As EmpresaEntity = Nothing
        Dim listaAdministradoresIDEmpresa As List(Of Integer) = Nothing

        listaAdministradoresIDEmpresa = New List(Of Integer)

        If Me.cboEmpresa.SelectedItem.ItemID <> -99 Then
            empresaSeleccionada = Me.cboEmpresa.SelectedItem.ItemTag

            For Each empresaUsuario As EmpresaUsuarioEntity In empresaSeleccionada.GetMultiEmpresaUsuario(False)
                If empresaUsuario.EsEmpresaAdministrador Then
                    listaAdministradoresIDEmpresa.Add(empresaUsuario.Idusuario)
                End If
            Next
        End If

        For Each itemAdministrador As SimpleItemCheckList In Me.cbcEmpresaAdministrador.ListItems
            itemAdministrador.ItemChecked = listaAdministradoresIDEmpresa.Contains(DirectCast(itemAdministrador.ItemTag, UsuarioEntity).Idusuario)
        Next
    End Sub

    ''' <summary>
    ''' Four cases. Overwrite shows the existing company's name. New company with a good file shows
    ''' the mirror's name. New company with a bad file shows bracketed text 79615. No file yet shows
    ''' bracketed text 16034. The box is editable and required only in the second case.
    ''' </summary>
    Private Sub LlevarEmpresaNombre()
        If Me.cboEmpresa.SelectedItem.ItemID <> -99 Then
            Me.txtEmpresa.Text = DirectCast(Me.cboEmpresa.SelectedItem.ItemTag, EmpresaEntity).NombreEmpresa
        Else
            If _bArchivoSeleccionado And _bArchivoCorrecto Then
                Me.txtEmpresa.Text = _espejoEmpresa.Nombre
            ElseIf _bArchivoSeleccionado And Not _bArchivoCorrecto Then
                Me.txtEmpresa.Text = "[" & SoporteDeIdiomas.TomarTexto(79615) & "]"
            Else
                Me.txtEmpresa.Text = "[" & SoporteDeIdiomas.TomarTexto(16034) & "]"

            End If
        End If

        Me.txtEmpresa.Enabled = ((Me.cboEmpresa.SelectedItem.ItemID = -99) And _bArchivoSeleccionado And _bArchivoCorrecto)
        PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtEmpresa, ((Me.cboEmpresa.SelectedItem.ItemID = -99) And _bArchivoSeleccionado And _bArchivoCorrecto))
        CampoValidacionEsRequeridoLlevar(txtEmpresa, ((Me.cboEmpresa.SelectedItem.ItemID = -99) And _bArchivoSeleccionado And _bArchivoCorrecto))
    End Sub

    ''' <summary>
    ''' Shows the mirror's notes whenever a mirror exists, including the empty mirror created before
    ''' a failed read.
    ''' </summary>
    Private Sub LlevarEmpresaNotas()
        If (_espejoEmpresa IsNot Nothing) Then
            Me.txtNotas.Text = _espejoEmpresa.NotasArchivo
        Else
            Me.txtNotas.Text = String.Empty
        End If
    End Sub

#End Region 'Manejo de Controles de Usuario

#Region "Threaded Proccess"

    ''' <summary>
    ''' Worker for reading the file. The UI thread reads its result through BaseThreadExitoso,
    ''' MsjError and EspejoEmpresa only after the wait screen closes.
    ''' </summary>
    Private Class ThreadLeerExportarArchivo
        Inherits BaseThread

        Private _frmEspera As frmEspera = Nothing
        Private _strArchivo As String = String.Empty
        Private _espejoEmpresa As GTExportarImportar.EspejoEmpresa = Nothing

        Public Sub New(ByVal frmEspera As frmEspera, _
                       ByVal strArchivo As String)

            _frmEspera = frmEspera
            _strArchivo = strArchivo

        End Sub

        Private Sub ManejarLeerExportarArchivo()
            Dim strMsjError As String = String.Empty

            Try
                ' The mirror field is handed to the read routine; on failure, the routine's
                ' message becomes the thread's error.
                If GTExportarImportar.EmpresaImportar.LeerExportarArchivo(_strArchivo, _espejoEmpresa, strMsjError) Then
                    Me.BaseThreadExitoso = True
                Else
                    Me.BaseThreadExitoso = False
                    Me.MsjError = strMsjError
                End If
            Catch ex As Exception
                Me.BaseThreadExitoso = False
                Me.MsjError = TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            End Try
        End Sub

        Public ReadOnly Property EspejoEmpresa() As GTExportarImportar.EspejoEmpresa
            Get
                Return _espejoEmpresa
            End Get
        End Property


        ''' <summary>
        ''' Entrada del hilo: lee el archivo exportado, deja el resultado en BaseThread y cierra la
        ''' pantalla de espera.
        ''' </summary>
        Public Overrides Sub IniciarThread()
            MyBase.BaseThreadCorriendo = True
            Me.ManejarLeerExportarArchivo()
            MyBase.BaseThreadCorriendo = False

            ' La pantalla de espera se cierra en su propio hilo. Si aun no se ha mostrado, MataMe
            ' solo deja la marca de cierre y la pantalla se cierra al mostrarse.
            _frmEspera.MataMe(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>
    ''' Worker for the import. It holds the values captured on the UI thread, where an override ID
    ''' of -1 means create a new company.
    ''' </summary>
    Private Class ThreadImportarEmpresa
        Inherits BaseThread

        Private _frmEspera As frmEspera = Nothing
        Private _iIDEmpresaSobreescribir As Integer = -1
        Private _lsAdministrador As List(Of Integer) = Nothing
        Private _bCrearCamposUsuarioEmpresaMaster As Boolean = False
        Private _espejoEmpresa As GTExportarImportar.EspejoEmpresa = Nothing

        Public Sub New(ByVal frmEspera As frmEspera, ByVal iIDEmpresaSobreescribir As Integer, _
                       ByVal lsAdministrador As List(Of Integer), ByVal bCrearCamposUsuarioEmpresaMaster As Boolean, _
                       ByVal espejoEmpresa As GTExportarImportar.EspejoEmpresa)

            _frmEspera = frmEspera
            _iIDEmpresaSobreescribir = iIDEmpresaSobreescribir
            _lsAdministrador = lsAdministrador
            _bCrearCamposUsuarioEmpresaMaster = bCrearCamposUsuarioEmpresaMaster
            _espejoEmpresa = espejoEmpresa

        End Sub

        Private Sub ManejarImportarEmpresa()
            Dim strMsjError As String = String.Empty

            Try
                ' Success or failure is reported only through BaseThreadExitoso and MsjError.
                ' Exceptions are caught so that MataMe still runs and the wait screen closes.
                If GTExportarImportar.EmpresaImportar.ImportarEmpresa(_iIDEmpresaSobreescribir, _lsAdministrador, _bCrearCamposUsuarioEmpresaMaster, _espejoEmpresa, strMsjError) Then
                    Me.BaseThreadExitoso = True
                Else
                    Me.BaseThreadExitoso = False
                    Me.MsjError = strMsjError
                    Return
                End If
            Catch ex As Exception
                Me.BaseThreadExitoso = False
                Me.MsjError = TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            End Try
        End Sub


        ''' <summary>
        ''' Entrada del hilo: importa la empresa leida, deja el resultado en BaseThread y cierra la
        ''' pantalla de espera.
        ''' </summary>
        Public Overrides Sub IniciarThread()
            MyBase.BaseThreadCorriendo = True
            Me.ManejarImportarEmpresa()
            MyBase.BaseThreadCorriendo = False

            ' La pantalla de espera se cierra en su propio hilo. Si aun no se ha mostrado, MataMe
            ' solo deja la marca de cierre y la pantalla se cierra al mostrarse.
            _frmEspera.MataMe(Me, EventArgs.Empty)
        End Sub
    End Class

#End Region 'Threaded Proccess

End Class
