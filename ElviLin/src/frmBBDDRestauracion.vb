' Lets the user pick a .bak file, lists the backup sets inside it by reading its headers through
' SQL Server Management Objects on the local named instance, and restores the chosen set over a
' fixed database. Loading a file runs LlevarBackupSet, which first calls VerificarArchivo. That
' call goes through VerificarBackupArchivo, which records the set count in _iNumeroRespaldosSet,
' and ObtenerBackupSets reads nothing unless that count is positive, so verification must come
' first. Validar rechecks the file and requires a selected set. Aceptar asks for confirmation,
' then runs the restore on a worker thread while a modal wait screen blocks the form.
' CerrarSistema reports whether a restore got as far as ending the database's connections.
Imports RalvoNia
Imports System.Threading
Imports DorraVik
Imports RalvoNia.BaseThread
Imports MitaVo
Imports GTAccesoCapaDatosSoporte
Imports MimeNix
Imports QuameDor
Imports System.IO
Imports Microsoft.SqlServer.Management.Smo
Imports Microsoft.SqlServer.Management
Imports TelsaTra
Imports DalvoLio
Imports DalvoLio.ScriptsSQLExpress

Public Class frmBBDDRestauracion
    Inherits frmBase
    'CONSTANTES/VARIABLES/INSTANCIAS PRIVADAS
    Private _bCerrarSistema As Boolean = False
    ''' <summary>
    ''' Number of backup sets found by the last header read. It is -1 before any file is checked and
    ''' is reset to 0 at the start of every VerificarArchivo and on any read failure.
    ''' ObtenerBackupSets reads nothing unless it is positive, and Validar rejects the file when it
    ''' is 0.
    ''' </summary>
    Private _iNumeroRespaldosSet As Integer = -1
    ''' <summary>
    ''' Innermost error text from the last failed read of the backup file, kept so Validar can
    ''' repeat the same message later.
    ''' </summary>
    Private _strMsjErrorVerificacion As String = String.Empty

#Region "CONSTRUCTOR"
    ''' <summary>
    ''' EsInitializado is set last so that handlers testing it ignore events raised during setup.
    ''' LlevarBackupSet, reached through InicializarControles, also sets it to true when it
    ''' finishes.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Dialogo
        InicializarPantalla()
        InicializarControlesPresentacionVisual()
        InicializarControlesPosicion()
        InicializarEventosDePantalla()
        InicializarControles()
        InicializarCamposTitulos()
        InicializarValidacion()
        Me.EsInitializado = True
    End Sub

#Region "INICIALIZACION"
    Private Sub InicializarPantalla()
        Me.PermiteCambiarTamano = False
        Me.PermiteCerrar = True
        Me.IgnorarIsDirty = True
        Me.PantallaBackgroundPaint = New BackgroundSkinPantellaStandard()
        Me.Header = SoporteDeIdiomas.TomarTexto(78201)
        Me.HeaderImage = My.Resources.BaseDeDatosRestauracion_48x48
    End Sub

    Private Sub InicializarControlesPresentacionVisual()
        Dim fntFuente As Font = Nothing
        Dim iPixelesTamanoHeigth As Integer = -1
        Dim iTamanoFuente As Integer
        Dim iTamanoTexto As Integer = -1
        Dim iTamanoItem As Integer = -1
        iTamanoFuente = -1
        fntFuente = SchemaFuente.FuenteCamposContenido
        iPixelesTamanoHeigth = SchemaFuente.CampoTamano()
        iTamanoTexto = SchemaFuente.CamposContenidoTextoTamano()
        iTamanoItem = SchemaFuente.CampoTamanoItem()
        Me.txtFileName.Font = fntFuente
        Me.btnSeleccionarArchivo.Font = fntFuente
        Me.cboArchivosBackup.Font = fntFuente
        Me.txtDescripcion.Font = fntFuente
        ' Asignamos los Size
        Me.txtFileName.Height = iPixelesTamanoHeigth
        ' The button is 8 px wider than it is tall, and its corner radius is (height - 6) / 2.
        ' Convert.ToInt32 rounds halves to even, so a height of 26 gives 10, 25 gives 9.5 -> 10,
        ' and 27 gives 10.5 -> 10.
        Me.btnSeleccionarArchivo.FixedSize = New Size(iPixelesTamanoHeigth + 8, iPixelesTamanoHeigth)
        Me.btnSeleccionarArchivo.OverrideRadius(Convert.ToInt32((iPixelesTamanoHeigth - 6) / 2))
        Me.cboArchivosBackup.HeightFixed = iPixelesTamanoHeigth
        Me.txtDescripcion.Height = iPixelesTamanoHeigth
        ' Sizes the description box by text size, replacing the height set just above. Large fonts
        ' get three lines' worth and small fonts four: size 10 gives 8 + 40 = 48, and size 14
        ' gives 8 + 42 = 50.
        If iTamanoTexto > 12 Then
            Me.txtDescripcion.Height = 8 + (iTamanoTexto * 3)
        Else
            Me.txtDescripcion.Height = 8 + (iTamanoTexto * 4)
        End If

        Me.cboArchivosBackup.ItemHeight = iTamanoItem
    End Sub

    Private Sub InicializarControlesPosicion()
        Dim iPixelsDesdeArriba As Integer = -1
        Dim iPixelsEntreControlesVert As Integer = -1
        Dim iPixelsEntreControlesHorz As Integer = -1
        Dim iPixelsBorde As Integer = -1
        Dim iAltoFila As Integer = -1
        Dim iAnchoControlHorz As Integer = 225
        ' The first row starts below the header line, one border and the title font height, which
        ' leaves room for the caption that LlevarTextoTitulo draws above each field.
        iPixelsDesdeArriba = Me.PantallaBackgroundPaint.CabeceraLineaTope() + SchemaFuente.PantallaBorde() + SchemaFuente.CamposTitulosFuenteTamano()
        iPixelsBorde = SchemaFuente.PantallaBorde
        iPixelsEntreControlesHorz = SchemaFuente.PantallaControlesIncrHorz()
        iPixelsEntreControlesVert = SchemaFuente.CampoIncrementoVerticalConCabecera()
        iAltoFila = SchemaFuente.BotoneHeight
        ' File Name
        Me.txtFileName.Top = iPixelsDesdeArriba
        Me.txtFileName.Left = iPixelsBorde * 2
        ' The text box and the button together span the same width as the rows below. The box is
        ' 675 + gap - button width, and the button sits one gap to its right, so the button's
        ' right edge lands at Left + 675 + 2 * gap, the same as the combo.
        Me.txtFileName.Width = iAnchoControlHorz * 3 + iPixelsEntreControlesHorz - Me.btnSeleccionarArchivo.Width()
        ' The path cannot be typed; it changes only through the file dialog or the configured
        ' value.
        Me.txtFileName.Enabled = False
        'Arbir archivo
        Me.btnSeleccionarArchivo.Top = iPixelsDesdeArriba
        Me.btnSeleccionarArchivo.Left = Me.txtFileName.Left + Me.txtFileName.Width() + iPixelsEntreControlesHorz
        Me.btnSeleccionarArchivo.Enabled = True

        ' Archivos Backup
        Me.cboArchivosBackup.Top = iPixelsDesdeArriba + iPixelsEntreControlesVert
        Me.cboArchivosBackup.Left = iPixelsBorde * 2
        Me.cboArchivosBackup.Width = iAnchoControlHorz * 3 + iPixelsEntreControlesHorz * 2
        Me.cboArchivosBackup.Enabled = True

        ' Descripcion
        Me.txtDescripcion.Top = iPixelsDesdeArriba + (iPixelsEntreControlesVert * 2)
        Me.txtDescripcion.Left = iPixelsBorde * 2
        Me.txtDescripcion.Width = iAnchoControlHorz * 3 + iPixelsEntreControlesHorz * 2
        Me.txtDescripcion.Enabled = False


        ' Tamanos...
        Me.Width = (iPixelsBorde * 4) + iAnchoControlHorz * 3 + iPixelsEntreControlesHorz * 2
        Me.Height() = Me.txtDescripcion.Top() + Me.txtDescripcion.Height() + iAltoFila + (iPixelsBorde * 3)
    End Sub

    Private Sub InicializarCamposTitulos()
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtFileName, SoporteDeIdiomas.TomarTexto(78400), True)
        ttBase.SetToolTip(Me.btnSeleccionarArchivo, SoporteDeIdiomas.TomarTexto(13006))
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboArchivosBackup, SoporteDeIdiomas.TomarTexto(78406), True)
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtDescripcion, SoporteDeIdiomas.TomarTexto(78402), False)
    End Sub

    Private Sub InicializarValidacion()
        ' txtFileName
        CampoValidacionAgregar(New CampoValidacionTextBox(Me, errProveedor, CampoValidacionBase.enValidacionTipo.Requerido, txtFileName, 78400, True), True)
        CampoValidacionAgregar(New CampoValidacionBotone(Me, errProveedor, Me.btnSeleccionarArchivo, 13006), True)
        ' Archivos Backup
        CampoValidacionAgregar(New CampoValidacionComboBoxDropDownList(Me, errProveedor, Me.cboArchivosBackup, 78406, False, False), True)
        ' Descripcion
        CampoValidacionAgregar(New CampoValidacionTextBoxMultiline(Me, errProveedor, CampoValidacionBase.enValidacionTipo.Requerido, Me.txtDescripcion, 78402, False, 255), True)

    End Sub

    Private Sub InicializarEventosDePantalla()
        AddHandler Me.btnSeleccionarArchivo.OnButtonClicked, AddressOf _btnSeleccionarArchivoOnButtonClicked
        AddHandler Me.cboArchivosBackup.OnSelectedItemChanged, AddressOf _cboArchivosBackupOnSelectedItemChanged
    End Sub

    Private Sub InicializarControles()
        InicializarVarias()
    End Sub

    Private Sub InicializarVarias()
        Dim strFilename As String = String.Empty
        ' The starting file is the configured backup name. An empty setting leaves the box blank,
        ' and LlevarBackupSet then disables the combo and shows the "no file" message in it.
        strFilename = SoporteConfigSistema.ObtenerConfigSistemaItem(enDBConfigSistema.BBDD_BackupName)
        If strFilename.Length > 0 Then
            Me.txtFileName.Text = strFilename
        Else
            Me.txtFileName.Text = String.Empty
        End If
        LlevarBackupSet(Me.txtFileName.Text)
    End Sub

#End Region

#End Region

#Region "EVENTOS DE COMPONENTES"
    ''' <summary>
    ''' Shows the description of the chosen set, taken from the DDBBBackupSetInfo that
    ''' LlevarBackupSet stored in ItemTag. It does nothing while EsInitializado is false, which
    ''' LlevarBackupSet uses to mute it while refilling the list.
    ''' </summary>
    Private Sub _cboArchivosBackupOnSelectedItemChanged(ByVal sender As MimeNix.GTComboBoxDropDownList, ByVal item As RalvoNia.SimpleItem)
        Dim strMsjError As String = String.Empty
        If Not Me.EsInitializado Then
            Exit Sub
        End If
        If Me.cboArchivosBackup.SelectedItem IsNot Nothing Then
            Me.txtDescripcion.Text = CType(Me.cboArchivosBackup.SelectedItem.ItemTag, DDBBBackupSetInfo).Descripcion
        Else
            Me.txtDescripcion.Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' CheckFileExists and CheckPathExists are off, so any path can be chosen; existence and
    ''' readability are checked afterwards in VerificarArchivo. Cancelling leaves the current file
    ''' and list untouched. Any exception is swallowed, and the cursor is restored in Finally.
    ''' </summary>
    Private Sub _btnSeleccionarArchivoOnButtonClicked(ByVal sender As MimeNix.GTBoton)

        Dim ofdExplorador As OpenFileDialog = Nothing
        Dim strArchivoRest As String = String.Empty

        If Not Me.EsInitializado Then
            Exit Sub
        End If

        ofdExplorador = New OpenFileDialog()
        ofdExplorador.Multiselect = False
        ofdExplorador.AddExtension = False
        ofdExplorador.DereferenceLinks = True
        ofdExplorador.ReadOnlyChecked = True
        ofdExplorador.ShowReadOnly = False
        ofdExplorador.ShowHelp = False
        ofdExplorador.SupportMultiDottedExtensions = True
        ofdExplorador.ValidateNames = True
        ' Builds a single filter of the form "<localized text> (*.bak)|*.bak".
        ofdExplorador.Filter = SoporteDeIdiomas.TomarTexto(10810) & " " & "(*.bak)|*.bak"

        ofdExplorador.FilterIndex = 0
        ofdExplorador.FileName = Me.txtFileName.Text.Trim()
        ofdExplorador.CheckFileExists = False
        ofdExplorador.CheckPathExists = False
        Try
            If ofdExplorador.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                If ofdExplorador.FileName.Trim().Length > 0 Then
                    Me.txtFileName.Text = ofdExplorador.FileName.Trim()
                    Try
                        Me.Cursor = Cursors.WaitCursor
                        ' Repaints the form and its owner before the blocking header reads, so the
                        ' wait cursor and the new path show while SMO works.
                        Me.Refresh()
                        Me.Owner.Refresh()
                        LlevarBackupSet(Me.txtFileName.Text)
                    Catch
                    Finally
                        Me.Cursor = Cursors.Default
                    End Try
                Else
                    Me.txtFileName.Text = String.Empty
                End If
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Clears and refills the set list for a file. EsInitializado is false throughout so the
    ''' selection handler stays quiet; it is restored at the end. On a failed check, the error text
    ''' goes into the combo, which is disabled, and the description is cleared.
    ''' </summary>
    Private Sub LlevarBackupSet(ByVal strFilename As String)
        Dim ddbbBackupSetInfo As DDBBBackupSetInfo = Nothing
        Dim iBackupIndex As Integer = -1
        Dim iSecuencial As Integer = -1
        Dim lstBackupSets As List(Of DDBBBackupSetInfo) = Nothing
        Dim strMsjError As String = String.Empty
        Me.EsInitializado = False
        Me.cboArchivosBackup.BeginUpdate()
        Me.cboArchivosBackup.Clear()
        If VerificarArchivo(strFilename, strMsjError) Then
            lstBackupSets = New List(Of DDBBBackupSetInfo)
            ' Depends on VerificarArchivo, just above, having set _iNumeroRespaldosSet for this
            ' same file.
            lstBackupSets = ObtenerBackupSets(strFilename)
            iBackupIndex = lstBackupSets.Count - 1
            ' Walks the sets from last to first, so the last set in the file is listed first and
            ' preselected. For three sets at positions 1, 2 and 3, the combo shows 3, 2, 1, with
            ' item values 2, 1, 0.
            While (iBackupIndex >= 0)
                ddbbBackupSetInfo = lstBackupSets.Item(iBackupIndex)
                Me.cboArchivosBackup.AgregarItem(New SimpleItem(-1, ddbbBackupSetInfo.Nombre, iBackupIndex, ddbbBackupSetInfo))
                iBackupIndex = iBackupIndex - 1
            End While
            Me.cboArchivosBackup.Enabled = True
        Else
            Me.cboArchivosBackup.Text = strMsjError
            Me.cboArchivosBackup.Enabled = False
        End If
        Me.cboArchivosBackup.EndUpdate()
        If Me.cboArchivosBackup.ListItems.Count > 0 Then
            Me.cboArchivosBackup.SelectedIndex = 0
            Me.txtDescripcion.Text = CType(Me.cboArchivosBackup.SelectedItem.ItemTag, DDBBBackupSetInfo).Descripcion
        Else
            Me.txtDescripcion.Text = String.Empty
        End If
        Me.EsInitializado = True
    End Sub

    ''' <summary>
    ''' Reads the backup header again and turns each row into a set entry: name, description, size,
    ''' and the Position that the restore later uses as FileNumber. Any failure throws away the
    ''' partial list and returns an empty one, and a zero count also gives an empty list, so the
    ''' result is never Nothing.
    ''' </summary>
    Private Function ObtenerBackupSets(ByVal strFilename As String) As List(Of DDBBBackupSetInfo)
        Dim lstBackupSets As List(Of DDBBBackupSetInfo) = Nothing
        Dim bsrBackupSet As Smo.Restore = Nothing
        Dim sSMOServer As Server = Nothing
        Dim dtBackupSets As DataTable = Nothing
        If _iNumeroRespaldosSet > 0 Then
            sSMOServer = New Server(".\DALNENIA")
            bsrBackupSet = New Smo.Restore()
            lstBackupSets = New List(Of DDBBBackupSetInfo)
            Try
                bsrBackupSet.Devices.AddDevice(strFilename, DeviceType.File)
                dtBackupSets = bsrBackupSet.ReadBackupHeader(sSMOServer)
                For Each drSet As DataRow In dtBackupSets.Rows
                    lstBackupSets.Add(New DDBBBackupSetInfo(drSet.Item("BackupName").ToString(), _
                                                            drSet.Item("BackupDescription").ToString(), _
                                                            Convert.ToInt64(drSet.Item("BackupSize")), _
                                                            Convert.ToInt32(drSet.Item("Position"))))
                Next
            Catch
                lstBackupSets = New List(Of DDBBBackupSetInfo)
            End Try
        Else
            lstBackupSets = New List(Of DDBBBackupSetInfo)
        End If
        Return lstBackupSets
    End Function

    ''' <summary>
    ''' Checks in order that the name is not empty, that the file exists, and that SMO can read it.
    ''' Each check runs only if the earlier ones passed. An empty or missing file gives message
    ''' 79610. An unreadable file gives 79615, and the field error also carries the innermost SMO
    ''' message. strMensajeError is left untouched on success.
    ''' </summary>
    Private Function VerificarArchivo(ByVal strFileName As String, ByRef strMensajeError As String) As Boolean
        Dim bResultado As Boolean = True
        CampoValidacionSetError(Me.txtFileName, String.Empty)
        _strMsjErrorVerificacion = String.Empty
        _iNumeroRespaldosSet = 0
        If strFileName.Length = 0 Then
            strMensajeError = SoporteDeIdiomas.TomarTexto(79610)
            bResultado = False
        End If
        If bResultado AndAlso Not File.Exists(strFileName) Then
            strMensajeError = SoporteDeIdiomas.TomarTexto(79610)
            bResultado = False
        End If
        If bResultado AndAlso Not VerificarBackupArchivo(strFileName, _strMsjErrorVerificacion) Then
            strMensajeError = SoporteDeIdiomas.TomarTexto(79615)
            bResultado = False
            CampoValidacionSetError(Me.txtFileName, SoporteDeIdiomas.TomarTextoConArgs(79617, _strMsjErrorVerificacion))
        End If
        Return bResultado
    End Function

    ''' <summary>
    ''' A file is valid only if the backup header, the file list and the media header can all be
    ''' read. The last two results are thrown away and serve only as checks. If a later read fails,
    ''' the count already taken from the header is reset to 0.
    ''' </summary>
    Private Function VerificarBackupArchivo(ByVal strFilename As String, ByRef strMsjError As String) As Boolean
        Dim bOK As Boolean = False
        Dim bsrBackupSet As Smo.Restore = Nothing
        Dim sSMOServer As Server = Nothing
        Dim dtBackupSets As DataTable = Nothing
        Try
            sSMOServer = New Server(".\DALNENIA")
            bsrBackupSet = New Smo.Restore()
            bsrBackupSet.Devices.AddDevice(strFilename, DeviceType.File)
            dtBackupSets = (bsrBackupSet.ReadBackupHeader(sSMOServer))
            _iNumeroRespaldosSet = dtBackupSets.Rows.Count()
            dtBackupSets = bsrBackupSet.ReadFileList(sSMOServer)
            dtBackupSets = bsrBackupSet.ReadMediaHeader(sSMOServer)
            bOK = True
        Catch ex As Exception
            strMsjError = DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            _iNumeroRespaldosSet = 0
            bOK = False
        End Try
        Return bOK
    End Function
#End Region

    ''' <summary>
    ''' Read by the caller after the dialog closes.
    ''' </summary>
    Public ReadOnly Property CerrarSistema() As Boolean
        Get
            Return _bCerrarSistema
        End Get
    End Property

#Region "SOBREESCRIBIR METODOS FRM BASE"
    Protected Overrides Sub OpcionSelected(ByVal iNroDeOpcion As Integer)
        Dim iNada As Integer = iNroDeOpcion

    End Sub

    ''' <summary>
    ''' After the base field checks, the file is checked again, because it may have been removed
    ''' since it was loaded. The set count comes from the last load and is not reread. A set must be
    ''' selected only if everything else has passed.
    ''' </summary>
    Protected Overrides Function Validar() As Boolean

        Dim bResultado As Boolean = True
        Dim bSeleccionado As Boolean
        Dim enRes As enResultadoDePantalla = enResultadoDePantalla.Nada
        bSeleccionado = False
        Dim strNombreArchivoRestaurar As String = String.Empty

        ' Las validaciones...
        bResultado = CampoValidacionValidarPrimerNivel()

        If Me.CampoValidacionPassedValidacion(Me.txtFileName) Then
            If Not File.Exists(Me.txtFileName.Text) Then
                CampoValidacionSetError(Me.txtFileName, SoporteDeIdiomas.TomarTexto(79621))
                bResultado = False
            ElseIf _iNumeroRespaldosSet = 0 Then
                CampoValidacionSetError(Me.txtFileName, SoporteDeIdiomas.TomarTextoConArgs(79617, _strMsjErrorVerificacion))
                bResultado = False

            End If
        End If
        If bResultado Then
            If Me.cboArchivosBackup.SelectedItem Is Nothing Then
                CampoValidacionSetError(Me.cboArchivosBackup, SoporteDeIdiomas.TomarTextoConArgs(16008, SoporteDeIdiomas.TomarTexto(78402)))
                bResultado = False
            End If
        End If

        Return bResultado
    End Function

    ''' <summary>
    ''' Passes the chosen set's header Position as the file number to restore. SelectedItem is not
    ''' checked here; Validar requires it to be set.
    ''' </summary>
    Protected Overrides Function Aceptar() As Boolean
        Dim bResultado As Boolean = True

        If ManejarConfirmarRestauracion() Then
            bResultado = ManejarRestaurarBBDD(CType(Me.cboArchivosBackup.SelectedItem.ItemTag, DDBBBackupSetInfo).NroArchivo, Me.txtFileName.Text)
        Else
            bResultado = False
        End If
        Return bResultado
    End Function
#End Region

#Region "METODOS PRIVADOS"

#Region "METODOS BACKUP"

    ''' <summary>
    ''' Only an explicit Yes confirms; any other result counts as refusal.
    ''' </summary>
    Private Function ManejarConfirmarRestauracion() As Boolean
        Dim bResultado As Boolean = False
        Dim enRes As enResultadoDePantalla = enResultadoDePantalla.Cancel
        enRes = AyudaPantalla.MostrarMensajeModal(Me, Me.Header, SoporteDeIdiomas.TomarTexto(79623) & Environment.NewLine & Environment.NewLine & SoporteDeIdiomas.TomarTexto(79624), frmMsgBox.enMsgBoxTipo.Pregunta, frmMsgBox.enMsgBoxBotones.SiNo, "", "", "")
        bResultado = enRes = enResultadoDePantalla.Si
        Return bResultado
    End Function

    ''' <summary>
    ''' The worker thread starts before ShowDialog, which blocks until the thread closes the wait
    ''' screen through MataMe. The thread's result fields are read only after the dialog returns.
    ''' </summary>
    Private Function ManejarRestaurarBBDD(ByVal iNroDeArchivo As Integer, ByVal strNombreArchivo As String) As Boolean
        Dim bResultado As Boolean = True
        Dim frmDialogoEspera As frmEspera = Nothing
        Dim thrBaseThread As ThreadRestaurarRespaldoDesdeDisco = Nothing
        Dim strMsgError As String
        Dim thrThread As System.Threading.Thread = Nothing
        strMsgError = String.Empty

        frmDialogoEspera = AyudaPantalla.CrearMensajeEspera(Me, SoporteDeIdiomas.TomarTexto(78003))
        thrBaseThread = New ThreadRestaurarRespaldoDesdeDisco(frmDialogoEspera, strNombreArchivo, iNroDeArchivo)
        thrThread = New System.Threading.Thread(AddressOf thrBaseThread.IniciarThread)
        thrThread.Start()
        frmDialogoEspera.ShowDialog(Me)
        If thrBaseThread.BaseThreadExitoso Then
            AyudaPantalla.MostrarMensajeModal(Me, Me.Header, SoporteDeIdiomas.TomarTexto(79622), frmMsgBox.enMsgBoxTipo.Information, frmMsgBox.enMsgBoxBotones.OK, "", "", "")
            bResultado = True
        Else
            ' Two line breaks separate the localized text from the SMO error message.
            strMsgError = Environment.NewLine + Environment.NewLine + thrBaseThread.MsjError
            AyudaPantalla.MostrarMensajeModal(Me, Me.Header, SoporteDeIdiomas.TomarTextoConArgs(79625, strMsgError), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, "", "", "")
            bResultado = False
        End If
        ' OR-ed so that an earlier restore that ended the connections is not forgotten after a
        ' later one.
        _bCerrarSistema = _bCerrarSistema Or thrBaseThread.CerrarSistema
        thrThread = Nothing
        thrBaseThread = Nothing
        If frmDialogoEspera IsNot Nothing Then
            Try
                frmDialogoEspera.Dispose()
                frmDialogoEspera = Nothing
            Catch : End Try
        End If
        Return bResultado
    End Function

#End Region

#End Region

#Region "THREAD"
    ''' <summary>
    ''' Worker that restores one set from one backup file. It reports back through
    ''' BaseThreadExitoso, MsjError and CerrarSistema.
    ''' </summary>
    Private Class ThreadRestaurarRespaldoDesdeDisco
        Inherits RalvoNia.BaseThread
        Private _frmEspera As frmEspera = Nothing
        Private _strNombreArchivo As String = String.Empty
        Private _iNroDeArchivo As Integer = -1
        Private _bCerrarSistema As Boolean = False
        Public Sub New(ByVal frmEspera As frmEspera, ByVal strNombreArchivo As String, ByVal iNroDeArchivo As Integer)
            MyBase.New()
            _frmEspera = frmEspera
            _strNombreArchivo = strNombreArchivo
            _iNroDeArchivo = iNroDeArchivo
        End Sub

        ''' <summary>
        ''' Ends every process on the target database before restoring, so the restore can replace
        ''' it. _bCerrarSistema is set right after that step, so the caller learns that the
        ''' connections were cut even if the restore then fails. ReplaceDatabase overwrites the
        ''' existing database, and NoRecovery = False leaves it online when done. Any failure stores
        ''' the innermost exception message.
        ''' </summary>
        Private Sub ManejarRestaurarBBDD()
            Dim bkpdevForDevice As Smo.BackupDeviceItem = Nothing
            Dim rcmRecoveryModel As RecoveryModel = RecoveryModel.Full
            Dim bsrBackupSet As Smo.Restore = Nothing
            Dim sSMOServer As Server = Nothing

            Try
                sSMOServer = New Server(".\DALNENIA")
                bsrBackupSet = New Smo.Restore()
                sSMOServer.KillAllProcesses("GestiónTesoreria")
                _bCerrarSistema = True

                bkpdevForDevice = New Smo.BackupDeviceItem(_strNombreArchivo, DeviceType.File)
                rcmRecoveryModel = RecoveryModel.Full
                bsrBackupSet.ReplaceDatabase = True
                bsrBackupSet.NoRecovery = False
                bsrBackupSet.Devices.Add(bkpdevForDevice)
                bsrBackupSet.Database = "GestiónTesoreria"
                ' Selects which set in a file holding several sets is restored; it is the Position
                ' read from the header.
                bsrBackupSet.FileNumber = _iNroDeArchivo
                bsrBackupSet.SqlRestore(sSMOServer)
                Me.BaseThreadExitoso = True
            Catch ex As Exception
                Me.MsjError = DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
                Me.BaseThreadExitoso = False
            End Try

        End Sub

        Public ReadOnly Property CerrarSistema() As Boolean
            Get
                Return _bCerrarSistema
            End Get
        End Property

        ''' <summary>
        ''' Entrada del hilo: restaura el juego de respaldo elegido, deja el resultado en BaseThread
        ''' y cierra la pantalla de espera.
        ''' </summary>
        Public Overrides Sub IniciarThread()
            ' BaseThreadCorriendo is true only while the restore itself runs.
            MyBase.BaseThreadCorriendo = True
            Me.ManejarRestaurarBBDD()
            MyBase.BaseThreadCorriendo = False

            ' La pantalla de espera se cierra en su propio hilo. Si aun no se ha mostrado, MataMe
            ' solo deja la marca de cierre y la pantalla se cierra al mostrarse.
            _frmEspera.MataMe(Me, EventArgs.Empty)
        End Sub
    End Class
#End Region

End Class
