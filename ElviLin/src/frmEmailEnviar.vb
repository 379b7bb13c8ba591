' Builds and sends an email from the connected user through a modal form. The sender picks
' recipient users from a checklist, types extra addresses separated by semicolons, and writes a
' subject and body. When the form was opened with attachments, the sender also chooses which of
' them to send. The constructors store the attachments first, because the layout, titles,
' validators and attachment list all test whether an attachment dictionary exists. Validar checks
' the input. Aceptar then calls ManejarEnviarEmails, which gathers everything into SMTP objects
' and hands them to a worker thread while a wait form is shown modally. The thread's result
' decides whether the success or the error message appears.
Imports MimeNix
Imports DorraVik
Imports GTAyudaDeIconos
Imports MitaVo
Imports RalvoNia
Imports CysaTo
Imports CysaTo.CollectionClasses
Imports CysaTo.EntityClasses
Imports GTAccesoCapaDatosSoporte
Imports AlroVio
Imports System.Threading

''' <summary>
''' Every shown constructor opens the form in AdicionarRegistro mode, so the Consulta branches in
''' InicializarValidacion and Validar are not taken from these constructors.
''' </summary>
Public Class frmEmailEnviar
    Inherits ElviLin.frmBase
    ''' <summary>
    ''' Attachments passed as streams, keyed by the name given to each attachment; Nothing when the
    ''' form was opened without streams.
    ''' </summary>
    Private _dicArchivosAdjuntosStream As Dictionary(Of String, System.IO.Stream) = Nothing
    ''' <summary>
    ''' Attachments passed as file paths, with the file name as key and the path as value; filled
    ''' only by the two-string constructor.
    ''' </summary>
    Private _dicArchivosAdjuntosString As Dictionary(Of String, String) = Nothing
    ''' <summary>
    ''' Initial checked state of every attachment item. It is True only in the single-file
    ''' constructor, so that file starts selected, while stream attachments start unchecked.
    ''' </summary>
    Private _bTodosLosArchivosSeleccionados As Boolean = False

#Region " Constructores "

    ''' <summary>
    ''' Opens with no attachments, so the attachment list stays hidden and the body moves up into
    ''' its row.
    ''' </summary>
    Public Sub New()

        ' El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.AdicionarRegistro
        Me.InicializarPantalla()
        Me.InicializarControlesPresentacionVisual()
        Me.InicializarControlesPosicion()

        Me.InicializarEventosDePantalla()
        Me.InicializarControles()

        Me.InicializarCamposTitulos()

        Me.InicializarValidacion()

        Me.EsInitializado = True
    End Sub
    Public Sub New(ByVal dicArchivosAdjuntosStream As Dictionary(Of String, System.IO.Stream))
        ' El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.AdicionarRegistro
        ' Must be stored before the initializers run, since the layout, titles, validators and
        ' attachment list all test whether it is Nothing.
        _dicArchivosAdjuntosStream = dicArchivosAdjuntosStream
        Me.InicializarPantalla()
        Me.InicializarControlesPresentacionVisual()
        Me.InicializarControlesPosicion()

        Me.InicializarEventosDePantalla()
        Me.InicializarControles()

        Me.InicializarCamposTitulos()

        Me.InicializarValidacion()

        Me.EsInitializado = True
    End Sub
    ''' <summary>
    ''' Sends one file given by path; strNombreArchivo is the name shown in the list and given to
    ''' the attachment.
    ''' </summary>
    Public Sub New(ByVal strArchivoAdjunto As String, ByVal strNombreArchivo As String)
        ' El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.AdicionarRegistro
        _dicArchivosAdjuntosString = New Dictionary(Of String, String)
        ' The name is the key and the path the value, matching how InicializarArchivosAdjuntos
        ' reads this dictionary.
        _dicArchivosAdjuntosString.Add(strNombreArchivo, strArchivoAdjunto)
        ' The single file is preselected, so sending it needs no extra tick.
        _bTodosLosArchivosSeleccionados = True
        Me.InicializarPantalla()
        Me.InicializarControlesPresentacionVisual()
        Me.InicializarControlesPosicion()

        Me.InicializarEventosDePantalla()
        Me.InicializarControles()

        Me.InicializarCamposTitulos()

        Me.InicializarValidacion()

        Me.EsInitializado = True
    End Sub

#End Region

#Region " Inicializaciones de variables "

    Private Sub InicializarPantalla()
        Me.PermiteCambiarTamano = False
        Me.PermiteCerrar = True
        Me.IgnorarIsDirty = True
        Me.PantallaBackgroundPaint = New BackgroundSkinPantellaStandard
        Me.Header = SoporteDeIdiomas.TomarTexto(11004)
        Me.HeaderImage = My.Resources.Email_48x48
    End Sub

    ''' <summary>
    ''' Applies the shared font and heights to every field, sizing the body as a multi-line box.
    ''' </summary>
    Private Sub InicializarControlesPresentacionVisual()
        Dim fuente As System.Drawing.Font = Nothing
        Dim Height As Integer = -1
        Dim HeighteMultilineLinea As Integer = -1

        Dim HeightItem As Integer = -1

        fuente = SchemaFuente.FuenteCamposContenido
        Height = SchemaFuente.CampoTamano
        HeighteMultilineLinea = SchemaFuente.CamposContenidoTextoTamano
        HeightItem = SchemaFuente.CampoTamanoItem

        Me.cbcUsuario.Font = fuente
        Me.txtDestinatarios.Font = fuente
        Me.txtAsunto.Font = fuente
        Me.cbcArchivosAdjuntos.Font = fuente
        Me.cbcArchivosAdjuntos.Font = fuente
        Me.txtCuerpoEmail.Font = fuente

        Me.cbcUsuario.HeightFixed = Height
        Me.txtDestinatarios.Height = Height
        Me.txtAsunto.Height = Height
        Me.cbcArchivosAdjuntos.HeightFixed = Height
        Me.cbcArchivosAdjuntos.HeightFixed = Height
        ' The body gets about ten lines when the line height exceeds 12, otherwise twelve. For
        ' example, a height of 14 gives 8 + 140 = 148, and 10 gives 8 + 120 = 128.
        If HeighteMultilineLinea > 12 Then
            Me.txtCuerpoEmail.Height = 8 + (HeighteMultilineLinea * 10)
        Else
            Me.txtCuerpoEmail.Height = 8 + (HeighteMultilineLinea * 12)
        End If


        Me.cbcUsuario.ItemHeight = HeightItem
        Me.cbcArchivosAdjuntos.ItemHeight = HeightItem
        Me.cbcArchivosAdjuntos.ItemHeight = HeightItem

    End Sub
    ''' <summary>
    ''' Stacks the fields vertically at the same left offset and width, then sizes the form around
    ''' them.
    ''' </summary>
    Private Sub InicializarControlesPosicion()
        Dim Top As Integer = -1
        Dim Left As Integer = -1
        Dim TopSeparacion As Integer = -1
        Dim LeftSeparacion As Integer = -1
        Dim Width As Integer = -1
        Dim Height As Integer = -1
        Dim CantCampos As Integer = -1

        Top = PantallaBackgroundPaint.CabeceraLineaTope + (SchemaFuente.PantallaBorde + SchemaFuente.CamposTitulosFuenteTamano)
        Left = SchemaFuente.PantallaBorde
        LeftSeparacion = SchemaFuente.PantallaControlesIncrHorz
        TopSeparacion = SchemaFuente.CampoIncrementoVerticalConCabecera
        Height = SchemaFuente.BotoneHeight
        Width = 700
        ' CantCampos is 1 when either attachment dictionary exists and 0 otherwise; it shows the
        ' attachment list and shifts the body down one row.
        If _dicArchivosAdjuntosStream IsNot Nothing Or _dicArchivosAdjuntosString IsNot Nothing Then
            CantCampos = 1
        Else
            CantCampos = 0
        End If
        Me.cbcUsuario.Top = Top
        Me.cbcUsuario.Left = Left * 2
        Me.cbcUsuario.Width = Width
        Me.cbcUsuario.Enabled = True

        Me.txtDestinatarios.Top = Top + TopSeparacion
        Me.txtDestinatarios.Left = Left * 2
        Me.txtDestinatarios.Width = Width
        Me.txtDestinatarios.Enabled = True

        Me.txtAsunto.Top = Top + (2 * TopSeparacion)
        Me.txtAsunto.Left = Left * 2
        Me.txtAsunto.Width = Width
        Me.txtAsunto.Enabled = True

        Me.cbcArchivosAdjuntos.Top = Top + (3 * TopSeparacion)
        Me.cbcArchivosAdjuntos.Left = Left * 2
        Me.cbcArchivosAdjuntos.Width = Width
        Me.cbcArchivosAdjuntos.Enabled = True
        Me.cbcArchivosAdjuntos.Visible = CantCampos > 0

        ' With attachments, the body sits at Top plus four rows; without them, it takes the
        ' attachment row at Top plus three rows.
        Me.txtCuerpoEmail.Top = Top + ((3 + CantCampos) * TopSeparacion)
        Me.txtCuerpoEmail.Left = Left * 2
        Me.txtCuerpoEmail.Width = Width
        Me.txtCuerpoEmail.Enabled = True

        ' The form width is the 700-pixel field plus four borders; with a border of 10 that gives
        ' 740. The LeftSeparacion term is multiplied by zero and adds nothing.
        Me.Width = (Left * 4) + (Width * 1) + (LeftSeparacion * 0)
        ' Leaves room under the body for a button row plus three borders.
        Me.Height = Me.txtCuerpoEmail.Top + Me.txtCuerpoEmail.Height + Height + (Left * 3)
    End Sub
    ''' <summary>
    ''' Uses the same text ids as the validators in InicializarValidacion. The attachment title is
    ''' drawn only when the attachment list is shown.
    ''' </summary>
    Private Sub InicializarCamposTitulos()
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cbcUsuario, SoporteDeIdiomas.TomarTexto(12038), False)
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtDestinatarios, SoporteDeIdiomas.TomarTexto(12039), False)
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtAsunto, SoporteDeIdiomas.TomarTexto(12041), True)
        If _dicArchivosAdjuntosStream IsNot Nothing Or _dicArchivosAdjuntosString IsNot Nothing Then
            Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cbcArchivosAdjuntos, SoporteDeIdiomas.TomarTexto(12042), True)
        End If
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtCuerpoEmail, SoporteDeIdiomas.TomarTexto(12043), True)
    End Sub
    
    ''' <summary>
    ''' Registers one validator per field. None are registered in Consulta mode, and the attachment
    ''' validator is added only when an attachment dictionary exists.
    ''' </summary>
    Private Sub InicializarValidacion()
        If Me.ModoPantalla <> IBackgroundSkinBase.enModoPantalla.Consulta Then
            Me.CampoValidacionAgregar(New QuameDor.CampoValidacionComboBoxCheck(Me, Me.errProveedor, Me.cbcUsuario, 12038, False), True)
            Me.CampoValidacionAgregar(New QuameDor.CampoValidacionTextBox(Me, Me.errProveedor, QuameDor.CampoValidacionBase.enValidacionTipo.TextoValido, Me.txtDestinatarios, 12039, False), True)
            Me.CampoValidacionAgregar(New QuameDor.CampoValidacionTextBox(Me, Me.errProveedor, QuameDor.CampoValidacionBase.enValidacionTipo.TextoValido, Me.txtAsunto, 12041, True, 100), True)
            If _dicArchivosAdjuntosStream IsNot Nothing Or _dicArchivosAdjuntosString IsNot Nothing Then
                Me.CampoValidacionAgregar(New QuameDor.CampoValidacionComboBoxCheck(Me, Me.errProveedor, Me.cbcArchivosAdjuntos, 12042, True), True)
            End If
            Me.CampoValidacionAgregar(New QuameDor.CampoValidacionTextBoxMultiline(Me, Me.errProveedor, QuameDor.CampoValidacionBase.enValidacionTipo.TextoValido, Me.txtCuerpoEmail, 12043, True), True)

        End If
    End Sub
    Private Sub InicializarEventosDePantalla()

    End Sub
    ''' <summary>
    ''' Fills the two checklists; InicializarArchivosAdjuntos relies on the attachment fields set by
    ''' the constructor.
    ''' </summary>
    Private Sub InicializarControles()
        Me.InicializarVarias()
        Me.InicializarUsuario()
        Me.InicializarArchivosAdjuntos()
    End Sub
    Private Sub InicializarVarias()
    End Sub
    ''' <summary>
    ''' Fills the recipient checklist with the users that have an email address.
    ''' </summary>
    Private Sub InicializarUsuario()
        Dim bOK As Boolean = False
        Dim lsUsuario As UsuarioCollection = Nothing
        Dim item As SimpleItemCheckList = Nothing
        Dim dicUsuarios As SortedDictionary(Of String, UsuarioEntity) = Nothing
        Dim usuario As UsuarioEntity = Nothing

        Me.cbcUsuario.NingunItemSeleccionadoText = "(" & SoporteDeIdiomas.TomarTexto(17002) & ")"
        Me.cbcUsuario.ItemTodosTexto = "[" & SoporteDeIdiomas.TomarTexto(17000) & "]"
        ' The "all" item is hidden for users, so each recipient must be ticked individually.
        Me.cbcUsuario.ItemTodosMostrar = False

        Me.cbcUsuario.NroItemsMostrar = 6
        Me.cbcUsuario.BeginUpdate()
        Me.cbcUsuario.Clear()

        ' Only users whose email is non-null and non-empty are kept, since a recipient needs an
        ' address.
        lsUsuario = SoporteUsuarios.ObtenerUsuarios(False)
        ' Keying by user name makes the checklist alphabetical. Each item's tag is the
        ' UsuarioEntity that ManejarEnviarEmails reads back.
        dicUsuarios = New SortedDictionary(Of String, UsuarioEntity)
        For Each usuario In lsUsuario
            If Not usuario.TestCurrentFieldValueForNull(UsuarioFieldIndex.EmailUsuario) And usuario.EmailUsuario.Length > 0 Then
                dicUsuarios.Add(usuario.NombreUsuario, usuario)
            End If
        Next
        For Each usuario In dicUsuarios.Values
            Me.cbcUsuario.AgregarItem(-1, usuario.NombreUsuario, usuario.Idusuario, False, usuario)
        Next

        Me.cbcUsuario.EndUpdate()
    End Sub
    ''' <summary>
    ''' Adds one checklist item per attachment, labelled with its name and size. Each item gets id
    ''' -99 and an ArchivosAdjuntos tag that ManejarEnviarEmails turns into an SMTP attachment.
    ''' </summary>
    Private Sub InicializarArchivosAdjuntos()
        Dim strKey As String = String.Empty
        Dim strNombreConBytes As String = String.Empty
        Dim streamImage As System.IO.Stream = Nothing
        Dim strRutaArchivos As String = String.Empty
        Dim lngLongitudArchivo As Long = -1
        Dim dblTamanoArchivo As Double = -1

        Me.cbcArchivosAdjuntos.NingunItemSeleccionadoText = "(" & SoporteDeIdiomas.TomarTexto(17002) & ")"
        Me.cbcArchivosAdjuntos.ItemTodosTexto = "[" & SoporteDeIdiomas.TomarTexto(17000) & "]"
        ' The "all" item is shown here so every attachment can be ticked at once.
        Me.cbcArchivosAdjuntos.ItemTodosMostrar = True

        Me.cbcArchivosAdjuntos.NroItemsMostrar = 6
        Me.cbcArchivosAdjuntos.BeginUpdate()
        Me.cbcArchivosAdjuntos.Clear()
        If _dicArchivosAdjuntosStream IsNot Nothing Then
            For Each strKey In _dicArchivosAdjuntosStream.Keys
                streamImage = _dicArchivosAdjuntosStream.Item(strKey)
                ' Sizes below 1024 show in bytes, below 1048576 in whole KB, and below 1073741824
                ' in MB with two decimals. For example, 3000 bytes gives 3000 / 1024 = 2.93, shown
                ' as 3 KB. Likewise, 5,000,000 bytes gives 4.768, shown as 4.77 MB.
                If streamImage.Length < 1024 Then
                    strNombreConBytes = strKey & " (" & streamImage.Length.ToString & " B)"
                ElseIf streamImage.Length < 1048576 Then
                    dblTamanoArchivo = streamImage.Length / 1024
                    strNombreConBytes = strKey & " (" & Convert.ToInt32(dblTamanoArchivo).ToString & " KB)"
                ElseIf streamImage.Length < 1073741824 Then
                    dblTamanoArchivo = streamImage.Length / 1048576
                    strNombreConBytes = strKey & " (" & Math.Round(dblTamanoArchivo, 2).ToString & " MB)"
                End If
                Me.cbcArchivosAdjuntos.AgregarItem(New RalvoNia.SimpleItemCheckList(-1, strNombreConBytes, CType(-99, Long), _bTodosLosArchivosSeleccionados, New ArchivosAdjuntos(streamImage, strKey)))
            Next
        End If
        If _dicArchivosAdjuntosString IsNot Nothing Then
            For Each strKey In _dicArchivosAdjuntosString.Keys
                strRutaArchivos = _dicArchivosAdjuntosString.Item(strKey)
                ' The length is read from disk here, so the path must point to an existing file
                ' when the form is built.
                lngLongitudArchivo = New System.IO.FileInfo(strRutaArchivos).Length
                If lngLongitudArchivo < 1024 Then
                    strNombreConBytes = strKey & " (" & lngLongitudArchivo.ToString & " B)"
                ElseIf lngLongitudArchivo < 1048576 Then
                    dblTamanoArchivo = lngLongitudArchivo / 1024
                    strNombreConBytes = strKey & " (" & Convert.ToInt32(dblTamanoArchivo).ToString & " KB)"
                ElseIf lngLongitudArchivo < 1073741824 Then
                    dblTamanoArchivo = lngLongitudArchivo / 1048576
                    strNombreConBytes = strKey & " (" & Math.Round(dblTamanoArchivo, 2).ToString & " MB)"
                End If
                ' Path attachments get the same size labels as streams and take their initial
                ' check state from _bTodosLosArchivosSeleccionados.
                Me.cbcArchivosAdjuntos.AgregarItem(New RalvoNia.SimpleItemCheckList(-1, strNombreConBytes, CType(-99, Long), _bTodosLosArchivosSeleccionados, New ArchivosAdjuntos(strRutaArchivos, strKey)))
            Next
        End If
        Me.cbcArchivosAdjuntos.EndUpdate()
    End Sub

#End Region

#Region " Manejo de boton "

    ''' <summary>
    '''  Manejo de la opcion seleccionada
    ''' </summary>
    ''' <param name="iNroDeOpcion"></param>
    Protected Overrides Sub OpcionSelected(ByVal iNroDeOpcion As Integer)
        Select Case iNroDeOpcion
            Case 1
        End Select
    End Sub

#End Region

#Region " Validar "

    ''' <summary>
    ''' Returns True only when sending is allowed, all field validators pass, at least one recipient
    ''' is given and every typed address is valid.
    ''' </summary>
    Protected Overrides Function Validar() As Boolean
        Dim strDireccionEmail As String = String.Empty
        Dim iIndiceEmail As Integer = -1
        Dim EsListaDeDistribucion As Boolean = False
        Dim bOk As Boolean = True

        Dim strErrMsg As String = String.Empty

        If Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Consulta Then
            Return True
        End If

        ' The connected user's permission to send is checked first. On failure a warning is shown
        ' and no field validation runs.
        If Not SoporteEmail.ValidarEnviarEmail(SistemaPreferencias.UsuarioConectado.Usuario, strErrMsg) Then
            AyudaPantalla.MostrarMensajeModal(Me, Me.Header, strErrMsg, frmMsgBox.enMsgBoxTipo.Advertencia, frmMsgBox.enMsgBoxBotones.OK, "", "", "")
            bOk = False
        End If

        If bOk Then
            ' Runs every registered field validator. The checks below apply only when both
            ' recipient fields passed them, so their errors do not pile on top of an existing one.
            bOk = Me.CampoValidacionValidarPrimerNivel
            If Me.CampoValidacionPassedValidacion(Me.cbcUsuario) And Me.CampoValidacionPassedValidacion(Me.txtDestinatarios) Then
                ' At least one recipient is required, either a ticked user or typed text; the
                ' error is attached to the user list.
                If Me.cbcUsuario.CheckedItems.Count = 0 And Me.txtDestinatarios.Text.Trim.Length = 0 Then
                    Me.CampoValidacionSetError(Me.cbcUsuario, SoporteDeIdiomas.TomarTexto(16021))
                    bOk = False
                End If
            End If

            If Me.CampoValidacionPassedValidacion(Me.cbcUsuario) And Me.CampoValidacionPassedValidacion(Me.txtDestinatarios) Then
                If txtDestinatarios.Text.Trim.Length > 0 Then

                    Dim strEmail() As String = txtDestinatarios.Text.Trim.Split(System.Convert.ToChar(";"))

                    EsListaDeDistribucion = True
                    For iIndiceEmail = 0 To strEmail.GetUpperBound(0)
                        strDireccionEmail = strEmail(iIndiceEmail)
                        If strDireccionEmail.Trim.Length > 0 Then
                            If Not SoporteEmail.ValidarEmailAddress(strDireccionEmail, strErrMsg) Then
                                Me.CampoValidacionSetError(Me.txtDestinatarios, strErrMsg)
                                bOk = False
                                Exit For
                            End If
                        End If
                    Next
                End If

            End If
        End If

        Return bOk
    End Function

#End Region

#Region " Aceptar "
    ''' <summary>
    ''' Returns the send result, so a failed send leaves the form open to the base form's handling
    ''' of False.
    ''' </summary>
    Protected Overrides Function Aceptar() As Boolean
        Dim bOK As Boolean = True

        bOK = ManejarEnviarEmails()

        Return bOK
    End Function

#End Region

#Region " Enviar Email "

    ''' <summary>
    ''' Wraps one attachment as either a stream or a file path. The constructor used sets the other
    ''' member to Nothing, and ManejarEnviarEmails tells them apart by testing the stream.
    ''' </summary>
    Private Class ArchivosAdjuntos
        Private _archivosAdjuntosStream As System.IO.Stream = Nothing
        Private _strNombreArchivosAdjuntos As String = String.Empty
        Private _strRutaArchivo As String = String.Empty

        Public Sub New(ByVal archivosAdjuntosStream As System.IO.Stream, ByVal strNombreArchivosAdjuntos As String)
            _archivosAdjuntosStream = archivosAdjuntosStream
            _strNombreArchivosAdjuntos = strNombreArchivosAdjuntos
            _strRutaArchivo = String.Empty
        End Sub
        Public Sub New(ByVal strRutaArchivo As String, ByVal strNombreArchivosAdjuntos As String)
            _strRutaArchivo = strRutaArchivo
            _strNombreArchivosAdjuntos = strNombreArchivosAdjuntos
            _archivosAdjuntosStream = Nothing
        End Sub

        Public ReadOnly Property ArchivosAdjuntosStream() As System.IO.Stream
            Get
                Return _archivosAdjuntosStream
            End Get
        End Property
        Public ReadOnly Property RutaArchivo() As String
            Get
                Return _strRutaArchivo
            End Get
        End Property

        Public ReadOnly Property NombreArchivosAdjuntos() As String
            Get
                Return _strNombreArchivosAdjuntos
            End Get
        End Property
    End Class
    ''' <summary>
    ''' Holds everything the send needs, built on the UI thread beforehand, so the worker reads no
    ''' controls. The result and error text are left in BaseThread members for the form to read
    ''' after the wait form closes.
    ''' </summary>
    Private Class ThreadEnviarEmail
        Inherits BaseThread

        Private _frmEspera As ElviLin.frmEspera = Nothing
        Private _from As Quiksoft.EasyMail.SMTP.Address = Nothing
        Private _lsRecipient As List(Of Quiksoft.EasyMail.SMTP.Recipient) = Nothing
        Private _strAsunto As String = String.Empty
        Private _strCuerpoEmail As String = String.Empty
        Private _lsArchivosAdjuntos As List(Of Quiksoft.EasyMail.SMTP.Attachment) = Nothing

        Public Sub New(ByVal frmEspera As ElviLin.frmEspera, ByVal from As Quiksoft.EasyMail.SMTP.Address, ByVal lsRecipient As List(Of Quiksoft.EasyMail.SMTP.Recipient), ByVal strAsunto As String, ByVal strCuerpoEmail As String, ByVal lsArchivosAdjuntos As List(Of Quiksoft.EasyMail.SMTP.Attachment))
            _frmEspera = frmEspera
            _from = from
            _lsRecipient = lsRecipient
            _strAsunto = strAsunto
            _strCuerpoEmail = strCuerpoEmail
            _lsArchivosAdjuntos = lsArchivosAdjuntos
        End Sub

        ''' <summary>
        ''' Entrada del hilo: envia el correo por el servidor SMTP de las preferencias del sistema,
        ''' deja el resultado (o el mensaje de error) en BaseThread y cierra la pantalla de espera.
        ''' </summary>
        Public Overrides Sub IniciarThread()
            MyBase.BaseThreadCorriendo = True
            Dim strMsjError As String = String.Empty
            Try
                MyBase.BaseThreadExitoso = SoporteEmail.EnviarEmails(_from, _lsRecipient, _strAsunto, _strCuerpoEmail, _lsArchivosAdjuntos, strMsjError)
                MyBase.MsjError = strMsjError
            Catch ex As Exception
                ' Any exception becomes a failed result with a message taken from it, so the
                ' worker does not end with an unhandled exception.
                MyBase.BaseThreadExitoso = False
                MyBase.MsjError = TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            End Try
            MyBase.BaseThreadCorriendo = False

            ' La pantalla de espera se cierra en su propio hilo. Si aun no se ha mostrado, MataMe
            ' solo deja la marca de cierre y la pantalla se cierra al mostrarse.
            _frmEspera.MataMe(Me, EventArgs.Empty)
        End Sub
    End Class
    ''' <summary>
    ''' Builds the sender, recipients, attachments and body from the form, then sends them on a
    ''' worker thread while a modal wait form is shown. Afterwards it reports success or failure and
    ''' returns it.
    ''' </summary>
    Private Function ManejarEnviarEmails() As Boolean
        Dim bOk As Boolean = False
        Dim iIndice As Integer = -1
        Dim strErrorMsg As String = String.Empty
        Dim strCuerpoEmailConPie As String = String.Empty
        Dim from As Quiksoft.EasyMail.SMTP.Address = Nothing
        Dim lsRecipient As List(Of Quiksoft.EasyMail.SMTP.Recipient) = Nothing
        Dim strListaDestinatarios() As String
        Dim usuario As UsuarioEntity = Nothing
        Dim lsArchivosAdjuntos As List(Of Quiksoft.EasyMail.SMTP.Attachment) = Nothing
        Dim archivosAdjuntos As ArchivosAdjuntos = Nothing
        Dim itemUsuario As SimpleItemCheckList = Nothing
        Dim hiloEnviarEmail As System.Threading.Thread
        Dim ThreadEnviarEmail As ThreadEnviarEmail
        Dim frmEspera As frmEspera

        Me.Cursor = Cursors.WaitCursor

        ThreadEnviarEmail = Nothing

        ' From
        from = New Quiksoft.EasyMail.SMTP.Address(SistemaPreferencias.UsuarioConectado.Usuario.EmailUsuario, SistemaPreferencias.UsuarioConectado.Usuario.NombreUsuario)

        ' Destinatario
        lsRecipient = New List(Of Quiksoft.EasyMail.SMTP.Recipient)
        ' Checked users become To recipients with their display name; the tag is the UsuarioEntity
        ' stored by InicializarUsuario.
        For Each itemUsuario In Me.cbcUsuario.CheckedItems
            usuario = itemUsuario.ItemTag
            If usuario.EmailUsuario.Length > 0 Then
                lsRecipient.Add(New Quiksoft.EasyMail.SMTP.Recipient(usuario.EmailUsuario, usuario.NombreUsuario, Quiksoft.EasyMail.SMTP.RecipientType.To))
            End If
        Next
        ' Typed addresses are trimmed and added as To recipients without a display name; empty
        ' entries are skipped, as in Validar.
        strListaDestinatarios = Me.txtDestinatarios.Text.Trim.Split(System.Convert.ToChar(";"))
        For iIndice = 0 To strListaDestinatarios.GetUpperBound(0)
            If strListaDestinatarios(iIndice).Trim.Length > 0 Then
                lsRecipient.Add(New Quiksoft.EasyMail.SMTP.Recipient(strListaDestinatarios(iIndice).Trim, String.Empty, Quiksoft.EasyMail.SMTP.RecipientType.To))
            End If
        Next

        ' Archivos Adjuntdos
        lsArchivosAdjuntos = New List(Of Quiksoft.EasyMail.SMTP.Attachment)
        ' Only ticked attachment items are sent; with no attachment dictionaries the list stays
        ' empty.
        If _dicArchivosAdjuntosStream IsNot Nothing Or _dicArchivosAdjuntosString IsNot Nothing Then
            ' Path items are attached from the file on disk, stream items from the stream, each
            ' under its stored name.
            For Each itemUsuario In Me.cbcArchivosAdjuntos.CheckedItems
                archivosAdjuntos = itemUsuario.ItemTag
                If archivosAdjuntos.ArchivosAdjuntosStream Is Nothing Then
                    lsArchivosAdjuntos.Add(New Quiksoft.EasyMail.SMTP.Attachment(archivosAdjuntos.RutaArchivo, archivosAdjuntos.NombreArchivosAdjuntos))
                Else
                    lsArchivosAdjuntos.Add(New Quiksoft.EasyMail.SMTP.Attachment(archivosAdjuntos.ArchivosAdjuntosStream, archivosAdjuntos.NombreArchivosAdjuntos))
                End If
            Next
        End If

        'Mensaje de espera
        frmEspera = AyudaPantalla.CrearMensajeEspera(Me, SoporteDeIdiomas.TomarTexto(10019))

        'Cuerpo del email con el pie
        strCuerpoEmailConPie = Me.txtCuerpoEmail.Text.Trim & System.Environment.NewLine & System.Environment.NewLine & System.Environment.NewLine
        strCuerpoEmailConPie = strCuerpoEmailConPie & TelsaTra.DALNENIAAyudaString.MultiplicarCaracteres("-", SoporteDeIdiomas.TomarTexto(10021).Length) & System.Environment.NewLine & System.Environment.NewLine
        strCuerpoEmailConPie = strCuerpoEmailConPie & SoporteDeIdiomas.TomarTexto(10021)

        ThreadEnviarEmail = New ThreadEnviarEmail(frmEspera, from, lsRecipient, Me.txtAsunto.Text.Trim, strCuerpoEmailConPie, lsArchivosAdjuntos)
        ' The send runs on its own thread so the wait form can be shown while it works.
        hiloEnviarEmail = New Thread(New ThreadStart(AddressOf ThreadEnviarEmail.IniciarThread))
        hiloEnviarEmail.Start()

        ' ShowDialog blocks until the worker closes the wait form through MataMe, so
        ' BaseThreadExitoso and MsjError are final when read below.
        frmEspera.ShowDialog(Me)
        If ThreadEnviarEmail.BaseThreadExitoso Then
            AyudaPantalla.MostrarMensajeModal(Me, Me.Header, SoporteDeIdiomas.TomarTexto(16019), frmMsgBox.enMsgBoxTipo.Information, frmMsgBox.enMsgBoxBotones.OK, String.Empty, "", "")
            bOk = True
        Else
            ' The error text is preceded by two line breaks and inserted as the argument of the
            ' localized failure message.
            strErrorMsg = System.Environment.NewLine & System.Environment.NewLine
            strErrorMsg = strErrorMsg & ThreadEnviarEmail.MsjError
            AyudaPantalla.MostrarMensajeModal(Me, Me.Header, SoporteDeIdiomas.TomarTextoConArgs(16020, strErrorMsg), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, String.Empty, "", "")
            bOk = False
        End If

        hiloEnviarEmail = Nothing
        ThreadEnviarEmail = Nothing

        Return bOk
    End Function

#End Region

End Class
