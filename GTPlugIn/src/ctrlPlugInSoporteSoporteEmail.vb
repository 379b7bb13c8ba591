' Lets the connected user write a support request (subject, a list of attached files and a body)
' and mails it to a support address, with the user in copy. The constructor builds the background
' skin, lays out the fields and registers handlers for language, user, open-screen and
' visual-style notifications, which set the captions and fonts and clear the fields. Layout is
' computed at construction and again on resize and style changes, from the same font-schema
' metrics. Sending goes through ManejarEnviarEmails: Validar runs first, then recipients,
' attachments and a body tagged with a new trace id go to a worker thread while a modal wait
' screen blocks until the worker closes it. While the warning box opened by Validar is up, the
' PlugInPantallaAbierta flag blocks browsing and sending.
Imports System.ComponentModel
Imports MitaVo
Imports QuameDor
Imports MimeNix
Imports ElviLin
Imports RalvoNia
Imports AlroVio

Public Class ctrlPlugInSoporteSoporteEmail
    Inherits ctrlPlugInBase

#Region " Codigo generador por el Diseñador de Windows Forms "
    ''' <summary>
    ''' Fallback recipient, used when the "EmailSoporte" application setting is missing, blank or
    ''' cannot be read.
    ''' </summary>
    Private Const CFG_LinkEmailSoporte As String = "soporte@gestion.example"

    ''' <summary>
    ''' Created in InicializarFondoDeControl, which the constructor calls before
    ''' InicializarControlesPosiciones, because that method registers field titles on this object.
    ''' </summary>
    Private _fondoDeControl As DorraVik.BackgroundSkinPlugIn = Nothing

    ''' <summary>
    ''' Holds the non-modal warning box that Validar opens, so _FormClosed can unhook, dispose and
    ''' clear it when the user closes it.
    ''' </summary>
    Private _frmActualPantalla As System.Windows.Forms.Form = Nothing
    Private _actualPantallaAccion As enActualPantallaAccion = enActualPantallaAccion.Nada

    Private Enum enActualPantallaAccion As Integer
        Nada = 0
    End Enum

#Region "ThreadEnviarEmail - Class"
    ''' <summary>
    ''' Runs the SMTP send off the UI thread. Every message part is copied into fields by the
    ''' constructor, so the thread never reads the screen's controls.
    ''' </summary>
    Private Class ThreadEnviarEmail
        Inherits BaseThread

        Private _frmEspera As frmEspera = Nothing
        Private _from As Quiksoft.EasyMail.SMTP.Address = Nothing
        Private _lsRecipient As List(Of Quiksoft.EasyMail.SMTP.Recipient) = Nothing

        Private _strAsunto As String = String.Empty
        Private _strCuerpoEmail As String = String.Empty

        Private _lsArchivosAdjuntos As List(Of Quiksoft.EasyMail.SMTP.Attachment) = Nothing

        Public Sub New(ByVal frmEspera As frmEspera, ByVal from As Quiksoft.EasyMail.SMTP.Address, _
                        ByVal lsRecipient As List(Of Quiksoft.EasyMail.SMTP.Recipient), _
                        ByVal strAsunto As String, ByVal strCuerpoEmail As String, _
                        ByVal lsArchivosAdjuntos As List(Of Quiksoft.EasyMail.SMTP.Attachment))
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
            ' The running flag stays True while the send is in progress, and the outcome and error
            ' text are written before it is cleared.
            MyBase.BaseThreadCorriendo = True
            Dim strMsjError As String = String.Empty
            Try
                ' The error text stored is whatever is in strMsjError after EnviarEmails returns.
                ' The Boolean result becomes the success flag that ManejarEnviarEmails reads after
                ' the wait screen closes.
                MyBase.BaseThreadExitoso = SoporteEmail.EnviarEmails(_from, _lsRecipient, _strAsunto, _strCuerpoEmail, _lsArchivosAdjuntos, strMsjError)
                MyBase.MsjError = strMsjError
            Catch ex As Exception
                MyBase.BaseThreadExitoso = False
                ' An exception counts as a failure, and the innermost exception's message is kept
                ' so the UI can show it in the error dialog.
                MyBase.MsjError = TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            End Try
            ' Both the normal path and the caught-exception path reach this point and then close
            ' the wait screen, which is what releases ShowDialog in ManejarEnviarEmails.
            MyBase.BaseThreadCorriendo = False

            ' La pantalla de espera vive en el hilo de la interfaz.
            _frmEspera.MataMe(Me, EventArgs.Empty)
        End Sub
    End Class
#End Region

    ''' <summary>
    ''' The initialization order matters: the skin must exist before positions are set, and CDS
    ''' handlers are registered before controls and events. Captions and fonts are not applied here;
    ''' they arrive later through the CDS handlers.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        ' Filling the host means every host resize raises Resize, and _resize then stretches the
        ' fields.
        Me.Dock = DockStyle.Fill

        'Agregue cualquier inicialización después de la llamada a InitializeComponent()
        InicializarHerramientas()
        InicializarFondoDeControl()
        InicializarTitulos()
        InicializarCDS()
        InicializarControles()
        InicializarEventosDeControles()
        EsInicializar = True
    End Sub

    Private Sub InicializarHerramientas()
        'Nada para agregar
    End Sub

    Private Sub InicializarFondoDeControl()
        _fondoDeControl = New DorraVik.BackgroundSkinPlugIn
        ' The box is defined with the control's size at this point, before docking has resized it.
        _fondoDeControl.BackgroundDefineBox(False, Me.Size, 0)
        Me.ControlBackgroundPaint = _fondoDeControl
    End Sub

    Private Sub InicializarTitulos()
        Me.HeaderImageLarge = My.Resources.SoporteEmail_48x48
        Me.HeaderImageSmall = My.Resources.SoporteEmail_16x16
    End Sub

    Private Sub InicializarCDS()
        ' Each notification kind maps to one handler. LlevarTexto and LlevarEstiloTexto are
        ' reached only through these handlers, never from the constructor.
        Me.AgregarCDS(enCDS.cdsActIdioma, AddressOf _CDS_ActIdioma)
        Me.AgregarCDS(enCDS.cdsActUsuarioConectado, AddressOf _CDS_ActUsuarioConectado)
        Me.AgregarCDS(enCDS.cdsActPlugInPantallaAbierta, AddressOf _CDS_ActPlugInPantallaAbierta)
        Me.AgregarCDS(enCDS.cdsModUsuarioActPresentacionVisual, AddressOf _CDS_ModUsuarioActPresentacionVisual)

    End Sub

    Private Sub InicializarControles()
        InicializarControlesPosiciones()
        InicializarValidacion()
        ' Must run after InicializarValidacion in this sequence, because it leaves the attachment
        ' list empty.
        InicializarArchivosAdjuntos()
    End Sub

    Private Sub InicializarEventosDeControles()
        AddHandler Me.Resize, AddressOf _resize
        ' Examinar adds a file to the attachment list, and Enviar runs the same send path as
        ' pressing Enter outside the body.
        AddHandler Me.btnExaminar.OnButtonClicked, AddressOf _btnExaminarOnButtonClicked
        AddHandler Me.btnEnviar.OnButtonClicked, AddressOf _btnEnviarOnButtonClicked
    End Sub

    Private Sub InicializarControlesPosiciones()
        Dim intDistanciaATitulo As Integer = -1
        Dim lAlturaDondeComienzaPanel As Integer = -1
        Dim intCampoIncrementoVerticalConCabecera As Integer = -1
        Dim intEspaciadorVerticalEntreCampos As Integer

        intEspaciadorVerticalEntreCampos = -1
        ' 25 is doubled plus 2 to give the 52-pixel bottom margin used for the Enviar button and
        ' the body height.
        lAlturaDondeComienzaPanel = 25

        intCampoIncrementoVerticalConCabecera = DorraVik.SchemaFuente.CampoIncrementoVerticalConCabecera
        ' For example, if CampoIncrementoVerticalConCabecera is 40 and CampoTamano is 22, the
        ' spacer is 40 - 22 - 10 = 8.
        intEspaciadorVerticalEntreCampos = intCampoIncrementoVerticalConCabecera - DorraVik.SchemaFuente.CampoTamano - 10

        ' This value is both part of the body's bottom margin and the height of the Enviar button;
        ' for example, a CampoDistanciaATitulo of 14 gives 25.
        intDistanciaATitulo = 11 + DorraVik.SchemaFuente.CampoDistanciaATitulo

        Me.txtAsunto.Left = 53
        Me.txtAsunto.Top = 52 + DorraVik.SchemaFuente.CamposTitulosFuenteTamano
        ' The left offset of 53 is mirrored on the right, so a 600-pixel-wide control gives a
        ' 494-pixel subject field.
        Me.txtAsunto.Width = Me.Width - (Me.txtAsunto.Left * 2)
        Me.btnExaminar.FixedSize = New Size(DorraVik.SchemaFuente.CampoTamano + 8, DorraVik.SchemaFuente.CampoTamano)

        Me.cbcArchivosAdjuntos.Top = Me.txtAsunto.Top + DorraVik.SchemaFuente.CampoIncrementoVerticalConCabecera
        Me.cbcArchivosAdjuntos.Left = Me.txtAsunto.Left
        ' This leaves room for a 16-pixel gap plus Examinar on the right. With width 600 and a
        ' 30-pixel button, the list is 600 - (106 + 16 + 30) = 448 wide and the button's Left
        ' becomes 53 + 448 + 16 = 517, so its right edge lands at 547 = 600 - 53.
        Me.cbcArchivosAdjuntos.Width = Me.Width - (Me.txtAsunto.Left * 2 + 16 + Me.btnExaminar.Width)

        ' Centers Examinar vertically on the list. Convert.ToInt32 rounds halves to even, so a
        ' 23-pixel list beside a 22-pixel button gives an offset of 0.5, which becomes 0.
        Me.btnExaminar.Top = Me.cbcArchivosAdjuntos.Top + Convert.ToInt32((cbcArchivosAdjuntos.Height - btnExaminar.Height) / 2)
        Me.btnExaminar.Left = Me.cbcArchivosAdjuntos.Left + Me.cbcArchivosAdjuntos.Width + 16

        Me.btnExaminar.OverrideRadius(Convert.ToInt32((DorraVik.SchemaFuente.CampoTamano - 6) / 2))

        'TextBox Multilinea
        Me.txtCuerpoEmail.Top = Me.cbcArchivosAdjuntos.Top + DorraVik.SchemaFuente.CampoIncrementoVerticalConCabecera
        ' The body takes the height left above the Enviar area. With Height 500, Top 150, margin
        ' 52, title distance 25 and spacer 8, it gets 500 - (150 + 52 + 25 + 8) = 265.
        Me.txtCuerpoEmail.Height = Me.Height - (Me.txtCuerpoEmail.Top + (lAlturaDondeComienzaPanel * 2 + 2) + intDistanciaATitulo + intEspaciadorVerticalEntreCampos)
        Me.txtCuerpoEmail.Left = Me.txtAsunto.Left
        Me.txtCuerpoEmail.Width = Me.Width - (Me.txtCuerpoEmail.Left * 2)

        Me.btnEnviar.FixedSize = New Size(90, intDistanciaATitulo)
        ' Places the button's bottom edge 52 pixels above the control's bottom edge.
        Me.btnEnviar.Top = Me.Height - (Me.btnEnviar.Height + (lAlturaDondeComienzaPanel * 2 + 2))
        Me.btnEnviar.Left = Me.Width - (Me.txtAsunto.Left + Me.btnEnviar.Width)

        ' Titles are registered empty here. LlevarTexto later fills them by control Name, so a
        ' renamed control loses its title.
        Me._fondoDeControl.LlevarTextoTitulo(Me.txtAsunto, String.Empty)
        Me._fondoDeControl.LlevarTextoTitulo(Me.cbcArchivosAdjuntos, String.Empty, False)
        Me._fondoDeControl.LlevarTextoTitulo(Me.txtCuerpoEmail, String.Empty)
    End Sub

    Private Sub InicializarValidacion()
        'Valida el contenido de los controles
        Me.CampoValidacionAgregar(New QuameDor.CampoValidacionTextBox(Me, Me.errProveedor, QuameDor.CampoValidacionBase.enValidacionTipo.Requerido, Me.txtAsunto, 12041, True, 100))
        Me.CampoValidacionAgregar(New QuameDor.CampoValidacionComboBoxCheck(Me, Me.errProveedor, Me.cbcArchivosAdjuntos, 12042, False))
        Me.CampoValidacionAgregar(New QuameDor.CampoValidacionTextBoxMultiline(Me, Me.errProveedor, QuameDor.CampoValidacionBase.enValidacionTipo.Requerido, Me.txtCuerpoEmail, 12043, True))
    End Sub

    Private Sub InicializarArchivosAdjuntos()
        'Aqui tengo que incializara la cbox con cualquier cosas que me permita 
        cbcArchivosAdjuntos.NingunItemSeleccionadoText = "(" & SoporteDeIdiomas.TomarTexto(17002) & ")"
        ' The "all items" entry gets a caption but is hidden, so each attachment must be checked
        ' on its own.
        cbcArchivosAdjuntos.ItemTodosTexto = "[" & SoporteDeIdiomas.TomarTexto(17000) & "]"
        cbcArchivosAdjuntos.ItemTodosMostrar = False
        cbcArchivosAdjuntos.NroItemsMostrar = 8
        cbcArchivosAdjuntos.BeginUpdate()
        ' The list starts empty; LlevarArchivoAdjunto is the only code shown that adds to it.
        cbcArchivosAdjuntos.Clear()
        cbcArchivosAdjuntos.EndUpdate()
    End Sub

    ''' <summary>
    ''' An immutable record stored as the ItemTag of each list item. The size is measured once, when
    ''' the file is added, and Validar's 20 MB check reads it; ManejarEnviarEmails reads the path
    ''' and name.
    ''' </summary>
    Private Class ArchivoAdjunto
        Private _strNombreArchivosAdjuntos As String = String.Empty
        Private _strRutaArchivo As String = String.Empty
        Private _lTamanoArchivoAdjunto As Long = -1

        Public Sub New(ByVal strRutaArchivo As String, ByVal strNombreArchivosAdjuntos As String, ByVal lTamanoArchivoAdjunto As Long)
            _strRutaArchivo = strRutaArchivo
            _strNombreArchivosAdjuntos = strNombreArchivosAdjuntos
            _lTamanoArchivoAdjunto = lTamanoArchivoAdjunto
        End Sub

        Public ReadOnly Property TamanoArchivoAdjunto() As Long
            Get
                Return _lTamanoArchivoAdjunto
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
    ''' Adds one file to the list with a caption made of its name and a human-readable size. A path
    ''' that does not exist is ignored with no message.
    ''' </summary>
    Private Sub LlevarArchivoAdjunto(ByVal strNombreDeAcrhivoConRuta As String)
        Dim strNombreDeArchivoAdjuntoConTamano As String = String.Empty
        Dim strNombreArchivo As String = String.Empty
        Dim lTamanoAcrchivo As Long = -1
        Dim dblTamanoByroConEscala As Double = -1


        ' The dialog does not check that the file exists, so a typed name that is not on disk ends
        ' here and nothing is added.
        If System.IO.File.Exists(strNombreDeAcrhivoConRuta) = False Then Exit Sub
        strNombreArchivo = System.IO.Path.GetFileName(strNombreDeAcrhivoConRuta)

        ' The size comes from opening the file, so a locked or unreadable file throws here; the
        ' Try in _btnExaminarOnButtonClicked catches it and shows the message.
        Using fsArchivo As System.IO.FileStream = System.IO.File.OpenRead(strNombreDeAcrhivoConRuta)
            lTamanoAcrchivo = fsArchivo.Length
        End Using


        ' The limits are 1024, 1024² and 1024³ bytes. For example, 500 gives "500 B", 1536 is 1.5
        ' and rounds to even as "2 KB", and 2621440 gives "2.5 MB".
        If lTamanoAcrchivo < 1024 Then
            strNombreDeArchivoAdjuntoConTamano = strNombreArchivo & " (" & lTamanoAcrchivo.ToString & " B)"
        ElseIf lTamanoAcrchivo < 1048576 Then
            dblTamanoByroConEscala = lTamanoAcrchivo / 1024
            strNombreDeArchivoAdjuntoConTamano = strNombreArchivo & " (" & Convert.ToInt32(dblTamanoByroConEscala).ToString & " KB)"
        ElseIf lTamanoAcrchivo < 1073741824 Then
            dblTamanoByroConEscala = lTamanoAcrchivo / 1048576
            strNombreDeArchivoAdjuntoConTamano = strNombreArchivo & " (" & Math.Round(dblTamanoByroConEscala, 2).ToString & " MB)"
        Else
            dblTamanoByroConEscala = lTamanoAcrchivo / 1073741824
            strNombreDeArchivoAdjuntoConTamano = strNombreArchivo & " (" & Math.Round(dblTamanoByroConEscala, 2).ToString & " GB)"
        End If

        cbcArchivosAdjuntos.BeginUpdate()
        ' The caption is for display only; the ArchivoAdjunto tag carries the real path, name and
        ' byte count.
        cbcArchivosAdjuntos.AgregarItem(New SimpleItemCheckList(-1, strNombreDeArchivoAdjuntoConTamano, -1, True, New ArchivoAdjunto(strNombreDeAcrhivoConRuta, strNombreArchivo, lTamanoAcrchivo)))
        cbcArchivosAdjuntos.EndUpdate()
        ' Re-enables the list, which LimpiarControles leaves disabled.
        cbcArchivosAdjuntos.Enabled = True
    End Sub

    ''' <summary>
    ''' Clears the draft after a successful send and when a different user connects, leaving the
    ''' attachment list empty and disabled.
    ''' </summary>
    Private Sub LimpiarControles()
        Me.txtAsunto.Text = String.Empty
        Me.txtCuerpoEmail.Text = String.Empty

        cbcArchivosAdjuntos.BeginUpdate()
        cbcArchivosAdjuntos.Clear()
        cbcArchivosAdjuntos.Enabled = False
        cbcArchivosAdjuntos.EndUpdate()
    End Sub

#End Region


#Region " Cambiar controles "
    ''' <summary>
    ''' Field titles are set through the background skin, keyed by control Name, to match the empty
    ''' entries registered in InicializarControlesPosiciones.
    ''' </summary>
    Private Sub LlevarTexto()
        Me.HeaderName = SoporteDeIdiomas.TomarTexto(4217)

        Me._fondoDeControl.LlevarTexto(Me.txtAsunto.Name, SoporteDeIdiomas.TomarTexto(12041))
        Me._fondoDeControl.LlevarTexto(Me.cbcArchivosAdjuntos.Name, SoporteDeIdiomas.TomarTexto(12042))
        Me._fondoDeControl.LlevarTexto(Me.txtCuerpoEmail.Name, SoporteDeIdiomas.TomarTexto(12043))

        Me.ttMain.SetToolTip(Me.btnExaminar, SoporteDeIdiomas.TomarTexto(67006))

        Me.btnEnviar.ButtonText = SoporteDeIdiomas.TomarTexto(3010)
        ' Repeated from InicializarArchivosAdjuntos so the list's placeholder texts follow a
        ' language change.
        cbcArchivosAdjuntos.NingunItemSeleccionadoText = "(" & SoporteDeIdiomas.TomarTexto(17002) & ")"
        cbcArchivosAdjuntos.ItemTodosTexto = "[" & SoporteDeIdiomas.TomarTexto(17000) & "]"
    End Sub


    ''' <summary>
    ''' Reapplies fonts and heights first, then the vertical positions, because Examinar's Top
    ''' depends on the list and button heights and Enviar's Top depends on its own new height. Lefts
    ''' and widths are left to the constructor layout and _resize.
    ''' </summary>
    Private Sub LlevarEstiloTexto()
        Dim intDistanciaATitulo As Integer = -1
        Dim lAlturaDondeComienzaPanel As Integer = -1
        Dim intCampoIncrementoVerticalConCabecera As Integer = -1
        Dim intEspaciadorVerticalEntreCampos As Integer

        intEspaciadorVerticalEntreCampos = -1
        lAlturaDondeComienzaPanel = 25

        intCampoIncrementoVerticalConCabecera = DorraVik.SchemaFuente.CampoIncrementoVerticalConCabecera
        intEspaciadorVerticalEntreCampos = intCampoIncrementoVerticalConCabecera - DorraVik.SchemaFuente.CampoTamano - 10

        intDistanciaATitulo = 11 + DorraVik.SchemaFuente.CampoDistanciaATitulo

        Me.txtAsunto.Font = DorraVik.SchemaFuente.FuenteCamposContenido
        Me.cbcArchivosAdjuntos.Font = DorraVik.SchemaFuente.FuenteCamposContenido
        Me.txtCuerpoEmail.Font = DorraVik.SchemaFuente.FuenteCamposContenido
        Me.btnEnviar.ButtonFont = DorraVik.SchemaFuente.FuenteCamposContenido

        'No tengo en cuenta propiedad de modificacion del control de los estilos

        Me.txtAsunto.Height = DorraVik.SchemaFuente.CampoTamano
        Me.cbcArchivosAdjuntos.HeightFixed = DorraVik.SchemaFuente.CampoTamano

        Me.btnExaminar.FixedSize = New Size(DorraVik.SchemaFuente.CampoTamano + 8, DorraVik.SchemaFuente.CampoTamano)
        Me.btnExaminar.OverrideRadius(Convert.ToInt32((DorraVik.SchemaFuente.CampoTamano - 6) / 2))

        ' Keeps the current width and takes its height from the title distance, as in the
        ' constructor layout.
        Me.btnEnviar.FixedSize = New Size(btnEnviar.Width, intDistanciaATitulo)

        Me.cbcArchivosAdjuntos.ItemHeight = DorraVik.SchemaFuente.CampoTamanoItem

        Me.txtAsunto.Top = 52 + DorraVik.SchemaFuente.CamposTitulosFuenteTamano

        Me.cbcArchivosAdjuntos.Top = Me.txtAsunto.Top + DorraVik.SchemaFuente.CampoIncrementoVerticalConCabecera
        Me.btnExaminar.Top = Me.cbcArchivosAdjuntos.Top + Convert.ToInt32((cbcArchivosAdjuntos.Height - btnExaminar.Height) / 2)
        Me.txtCuerpoEmail.Top = Me.cbcArchivosAdjuntos.Top + DorraVik.SchemaFuente.CampoIncrementoVerticalConCabecera

        Me.btnEnviar.Top = Me.Height - (Me.btnEnviar.Height + (lAlturaDondeComienzaPanel * 2 + 2))

        Me.txtCuerpoEmail.Height = Me.Height - (Me.txtCuerpoEmail.Top + (lAlturaDondeComienzaPanel * 2 + 2) + intDistanciaATitulo + intEspaciadorVerticalEntreCampos)

        ' Forces a repaint so the titles drawn by the background skin match the new fonts and
        ' positions.
        Me.Invalidate()
    End Sub
#End Region


#Region " Eventos de CDS "
    Private Sub _CDS_ActIdioma(ByVal data As Object)
        Me.LlevarTexto()
    End Sub

    Private Sub _CDS_ActUsuarioConectado(ByVal data As Object)
        ' When the user changes, captions and styles are refreshed and the previous user's draft
        ' and attachments are discarded.
        Me.LlevarTexto()
        Me.LlevarEstiloTexto()
        LimpiarControles()
    End Sub

    Private Sub _CDS_ActPlugInPantallaAbierta(ByVal data As Object)
        'Antes de hacer nada hay que manejar si la pantalla esta abierta
        Me.PlugInPantallaAbierta = CType(data, Boolean)
        Me.btnExaminar.Enabled = Not Me.PlugInPantallaAbierta
        Me.btnEnviar.Enabled = Not Me.PlugInPantallaAbierta
    End Sub

    Private Sub _CDS_ModUsuarioActPresentacionVisual(ByVal data As Object)
        Me.LlevarEstiloTexto()
    End Sub
#End Region

#Region " Herramientas "

    Protected Overrides Sub ActualizarHabilitacionYTooltipsParaHerramientas()
        'Nada por hacer
    End Sub

#End Region

#Region " Eventos genericos de controles y herramientas "
    ''' <summary>
    ''' Handles only the warning box opened by Validar. It unhooks itself before disposing and then
    ''' broadcasts False on the notification that sets PlugInPantallaAbierta.
    ''' </summary>
    Private Sub _FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        RemoveHandler Me._frmActualPantalla.FormClosed, AddressOf _FormClosed
        Me._frmActualPantalla.Dispose()
        Me._frmActualPantalla = Nothing
        Me._CDSEnviar(enCDS.cdsActPlugInPantallaAbierta, False)
    End Sub

    ''' <summary>
    ''' Recomputes only the widths, the Examinar left position, the body height and the Enviar
    ''' position. The tops of the upper fields keep the values set by the layout or style methods.
    ''' </summary>
    Private Sub _resize(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim intDistanciaATitulo As Integer = -1
        Dim lAlturaDondeComienzaPanel As Integer = -1
        Dim intCampoIncrementoVerticalConCabecera As Integer = -1
        Dim intEspaciadorVerticalEntreCampos As Integer

        intEspaciadorVerticalEntreCampos = -1
        lAlturaDondeComienzaPanel = 25

        intCampoIncrementoVerticalConCabecera = DorraVik.SchemaFuente.CampoIncrementoVerticalConCabecera
        intEspaciadorVerticalEntreCampos = intCampoIncrementoVerticalConCabecera - DorraVik.SchemaFuente.CampoTamano - 10

        intDistanciaATitulo = 11 + DorraVik.SchemaFuente.CampoDistanciaATitulo

        Me.txtAsunto.Width = Me.Width - (Me.txtAsunto.Left * 2)

        Me.cbcArchivosAdjuntos.Width = Me.Width - (Me.txtAsunto.Left * 2 + 16 + Me.btnExaminar.Width)
        Me.btnExaminar.Left = Me.cbcArchivosAdjuntos.Left + Me.cbcArchivosAdjuntos.Width + 16

        Me.txtCuerpoEmail.Height = Me.Height - (Me.txtCuerpoEmail.Top + (lAlturaDondeComienzaPanel * 2 + 2) + intDistanciaATitulo + intEspaciadorVerticalEntreCampos)
        Me.txtCuerpoEmail.Width = Me.Width - (Me.txtAsunto.Left * 2)
        Me.btnEnviar.Top = Me.Height - (Me.btnEnviar.Height + (lAlturaDondeComienzaPanel * 2 + 2))
        Me.btnEnviar.Left = Me.Width - (Me.txtAsunto.Left + Me.btnEnviar.Width)
    End Sub

    Private Sub _btnEnviarOnButtonClicked(ByVal sender As MimeNix.GTBoton)
        Me.ManejarEnviarEmails()
    End Sub

    Private Sub _btnExaminarOnButtonClicked(ByVal sender As MimeNix.GTBoton)
        ' Blocks browsing while the warning box from Validar is open.
        If Me.PlugInPantallaAbierta = True Then Exit Sub

        Dim OpenFileDialog As New OpenFileDialog

        OpenFileDialog.Multiselect = False
        OpenFileDialog.AddExtension = False
        OpenFileDialog.DereferenceLinks = True
        OpenFileDialog.ReadOnlyChecked = True
        OpenFileDialog.ShowReadOnly = False
        OpenFileDialog.ShowHelp = False
        OpenFileDialog.SupportMultiDottedExtensions = True
        OpenFileDialog.ValidateNames = True

        OpenFileDialog.Filter = SoporteDeIdiomas.TomarTexto(10800) & " (*.*)|*.*"
        OpenFileDialog.FilterIndex = 0
        ' With both checks off, a typed name that does not exist is passed through and then
        ' silently ignored by LlevarArchivoAdjunto.
        OpenFileDialog.CheckFileExists = False
        OpenFileDialog.CheckPathExists = False

        ' Any exception from the dialog or from reading the file is shown in a modal message and
        ' nothing is added.
        Try
            If OpenFileDialog.ShowDialog(Me) = DialogResult.OK AndAlso _
                OpenFileDialog.FileName.Trim.Length > 0 Then
                Me.LlevarArchivoAdjunto(OpenFileDialog.FileName.Trim)
            End If
        Catch ex As Exception
            AyudaPantalla.MostrarMensajeModal(Me, Me.HeaderName, ex.Message, frmMsgBox.enMsgBoxTipo.Exclamation)
        End Try
        OpenFileDialog.Dispose()
    End Sub
#End Region

#Region " Enviar Email "
    ''' <summary>
    ''' Decide si hay que ejecutar la operacion de la pantalla cuando el usuario 
    ''' presiona enter
    ''' </summary>
    Protected Overrides Sub ManejarOnEnter()
        'Para esta pantalla quiero ejecurar la misma operacion que cuando se presiona Enviar
        If Me.ActiveControl IsNot Me.txtCuerpoEmail Then
            ' Enter inside the multiline body is left to insert line breaks; anywhere else it
            ' sends.
            Me.ManejarEnviarEmails()
        End If
    End Sub

    ''' <summary>
    ''' Validates, then builds the message and runs the send on a worker thread behind a modal wait
    ''' screen. It returns True only when the send succeeded, in which case the fields are cleared.
    ''' </summary>
    Private Function ManejarEnviarEmails() As Boolean
        'Opero de la siguiente forma
        '1) Valido
        '   si se validan correctamente, sigo
        '2) Envio la info
        '   si todo se envía correctamente, limpio la pantalla y vuelvo al estado inicial sin hacer nada

        Dim blnExisteError As Boolean = False

        ' A failed validation leaves through Exit Function, which returns the default value False
        ' without building anything.
        If Validar() = False Then Exit Function

        ' The sender is the connected user's address and name.
        Dim objFrom As New Quiksoft.EasyMail.SMTP.Address(SistemaPreferencias.UsuarioConectado.Usuario.EmailUsuario, SistemaPreferencias.UsuarioConectado.Usuario.NombreUsuario)

        Dim strEmailSoporte As String = String.Empty
        Dim lsRecipient As List(Of Quiksoft.EasyMail.SMTP.Recipient) = Nothing
        Dim lsArchivosAdjuntos As List(Of Quiksoft.EasyMail.SMTP.Attachment) = Nothing
        Dim itmChk As SimpleItemCheckList = Nothing
        Dim archAdjunto As ArchivoAdjunto = Nothing
        Dim strError As String = String.Empty
        Dim strGuid As String = String.Empty
        Dim strAsunto As String = String.Empty
        Dim strCuerpoEMail As String = String.Empty

        Dim thrBaseThread As Threading.Thread = Nothing
        Dim objBaseThread As ThreadEnviarEmail = Nothing

        Dim frmEspera As frmEspera = Nothing

        ''''direcciones de correo

        ''Recipient (Destinatario)
        ''Tomo la direccion de mail ya configuradacon una variable AppSettings(En el archivo web.config de la codigo fuente de la aplicacion Generica) 
        Try
            ' AppSettings returns Nothing for a missing key; that case, a blank value and any
            ' configuration exception all fall back to the constant.
            strEmailSoporte = System.Configuration.ConfigurationManager.AppSettings.Item("EmailSoporte")
            If strEmailSoporte Is Nothing OrElse (strEmailSoporte.Trim.Length <= 0) Then
                strEmailSoporte = CFG_LinkEmailSoporte
            End If
        Catch ex As Exception
            strEmailSoporte = CFG_LinkEmailSoporte
        End Try

        lsRecipient = New List(Of Quiksoft.EasyMail.SMTP.Recipient)
        'El destinatario para recibir los mensajes de soporte del producto lo indico con una variable propia
        lsRecipient.Add(New Quiksoft.EasyMail.SMTP.Recipient(strEmailSoporte, "Soporte GT", Quiksoft.EasyMail.SMTP.RecipientType.[To]))
        ' The connected user is added in CC, so they receive a copy of what was sent.
        lsRecipient.Add(New Quiksoft.EasyMail.SMTP.Recipient(SistemaPreferencias.UsuarioConectado.Usuario.EmailUsuario, SistemaPreferencias.UsuarioConectado.Usuario.NombreUsuario, Quiksoft.EasyMail.SMTP.RecipientType.CC))

        'Attachment
        lsArchivosAdjuntos = New List(Of Quiksoft.EasyMail.SMTP.Attachment)
        ' Only checked items become attachments; unchecked files stay in the list but are not
        ' sent.
        For Each itmChk In cbcArchivosAdjuntos.CheckedItems
            archAdjunto = DirectCast(itmChk.ItemTag, ArchivoAdjunto)
            lsArchivosAdjuntos.Add(New Quiksoft.EasyMail.SMTP.Attachment(archAdjunto.RutaArchivo, archAdjunto.NombreArchivosAdjuntos))
        Next

        ' The wait screen is created before the thread starts, so the worker always has a screen
        ' to close.
        frmEspera = AyudaPantalla.CrearMensajeEspera(Me, SoporteDeIdiomas.TomarTexto(10019))

        ' Produces 32 uppercase hex digits with no separators. This value is the trace id used in
        ' the subject, the body, the clipboard and the confirmation message.
        strGuid = Guid.NewGuid.ToString.ToUpper.Replace("{", String.Empty).Replace("}", String.Empty).Replace("-", String.Empty)

        'textos de cuerpo del mail
        strAsunto = "Solicitud Soporte GT: " & strGuid 'Título del mail + Traza Identificador
        ' The body starts with a header block of subject, trace id, client display type,
        ' application and version, followed by a blank line and the user's text.
        strCuerpoEMail = "Asunto: " & Me.txtAsunto.Text.Trim & Environment.NewLine & _
                            "Traza: " & strGuid & Environment.NewLine & _
                            "Cliente: " & GTAccesoCapaDatosSoporte.SoporteInfoSistema.ObtenerInfoSistema(GTAccesoCapaDatosSoporte.enDBInfoSistema.isTipoDeVisualizacion) & Environment.NewLine & _
                            "Aplicacion: 1" & "/" & "Gestion Tesoreria" & Environment.NewLine & _
                            "Version: " & SistemaPreferencias.VersionAplicacion & Environment.NewLine & Environment.NewLine & _
                            Me.txtCuerpoEmail.Text.Trim

        ' All inputs are captured before the thread starts, so the worker uses only these copies.
        objBaseThread = New ThreadEnviarEmail(frmEspera, objFrom, _
                                            lsRecipient, strAsunto, strCuerpoEMail, lsArchivosAdjuntos)
        thrBaseThread = New Threading.Thread(AddressOf objBaseThread.IniciarThread)
        ' ShowDialog blocks this UI thread until the worker calls MataMe, so the success flag read
        ' below is final by then.
        thrBaseThread.Start()
        ' presento la pantalla de espera...
        frmEspera.ShowDialog(Me)
        frmEspera.Dispose()
        'Tuvo exito?
        If objBaseThread.BaseThreadExitoso = True Then
            System.Windows.Forms.Clipboard.Clear()
            ' The trace id is placed on the clipboard so the user can paste it when following up.
            ' This runs on the UI thread, which Clipboard requires.
            System.Windows.Forms.Clipboard.SetText(strGuid, TextDataFormat.Text)
            'Se envio bien!, limpio
            AyudaPantalla.MostrarMensajeModal(Me, Me.HeaderName, SoporteDeIdiomas.TomarTextoConArgs(16029, strGuid), frmMsgBox.enMsgBoxTipo.Information)
            ' True on this branch leads to clearing the fields and is also the function's return
            ' value.
            blnExisteError = True
        Else
            ' The worker's error text is placed after two line breaks inside the localized message
            ' 16020.
            strError = Environment.NewLine & Environment.NewLine & objBaseThread.MsjError
            'presento errores
            AyudaPantalla.MostrarMensajeModal(Me, Me.HeaderName, SoporteDeIdiomas.TomarTextoConArgs(16020, strError), frmMsgBox.enMsgBoxTipo.Exclamation)
            blnExisteError = False
        End If

        thrBaseThread = Nothing
        objBaseThread = Nothing

        If blnExisteError = True Then
            LimpiarControles()
        End If

        Return blnExisteError

    End Function
#End Region

#Region " Implementacion de ctrlPlugInBase "
    ''' <summary>
    ''' Runs three stages in order: the open-warning check, the user's email configuration check,
    ''' then the field rules and the attachment size limit. Each stage runs only if the earlier ones
    ''' passed.
    ''' </summary>
    Protected Overrides Function Validar() As Boolean
        Dim blnEsValidadoOK As Boolean = True
        Dim blnEsValidadoLiquidez As Boolean = True

        Dim strMensajeSistemTemplateParaErrores As String = String.Empty
        Dim lngTamanoTotalArchivosAdjuntos As Double = -1
        Dim strTituloError As String = String.Empty
        Dim itemChk As SimpleItemCheckList = Nothing

        ' While a warning box is open, every later stage is skipped and the result is False.
        If Me.PlugInPantallaAbierta = True Then
            blnEsValidadoLiquidez = False
        End If
        'Valido si puedo pasar a hacer las validaciones propias del componente
        strTituloError = SoporteDeIdiomas.TomarTexto(4217)
        ' If the connected user's email setup fails, a non-modal warning is shown and
        ' PlugInPantallaAbierta is broadcast as True, which blocks Examinar and Enviar until the
        ' box closes.
        If blnEsValidadoOK = True And blnEsValidadoLiquidez = True AndAlso RalvoNia.SoporteEmail.ValidarEnviarEmail(SistemaPreferencias.UsuarioConectado.Usuario, strMensajeSistemTemplateParaErrores) = False Then
            Me._frmActualPantalla = New frmMsgBox(strTituloError, strMensajeSistemTemplateParaErrores, frmMsgBox.enMsgBoxTipo.Warning, frmMsgBox.enMsgBoxBotones.Aceptar)
            Me._frmActualPantalla.Show(Me)
            _actualPantallaAccion = enActualPantallaAccion.Nada
            AddHandler Me._frmActualPantalla.FormClosed, AddressOf _FormClosed

            Me._CDSEnviar(enCDS.cdsActPlugInPantallaAbierta, True)
            blnEsValidadoOK = False
        End If

        If blnEsValidadoOK = True And blnEsValidadoLiquidez = True Then
            ' Field rules are checked first; the attachment size check runs only if the attachment
            ' list itself passed them.
            blnEsValidadoOK = Me.CampoValidacionValidarPrimerNivel

            'En caso de que el primer nivel haya pasado con exito
            'entonces hago las validaciones de segundo nivel 
            If Me.CampoValidacionPassedValidacion(Me.cbcArchivosAdjuntos.Name) = True Then
                'Paso la validacion de primer nivel, ahora valido el tamaño
                lngTamanoTotalArchivosAdjuntos = 0
                ' Sums bytes over the checked items and stops at the first one that brings the
                ' total to 20 MB (20971520 bytes) or more. For example, files of 15 MB and 6 MB
                ' fail on the second, and exactly 20 MB also fails.
                For Each itemChk In Me.cbcArchivosAdjuntos.CheckedItems
                    lngTamanoTotalArchivosAdjuntos += DirectCast(itemChk.ItemTag, ArchivoAdjunto).TamanoArchivoAdjunto 'En bytes

                    If (lngTamanoTotalArchivosAdjuntos / 1048576) >= 20 Then 'Paso a MB para la validacion
                        Me.CampoValidacionSetError(Me.cbcArchivosAdjuntos.Name, SoporteDeIdiomas.TomarTexto(16030))
                        blnEsValidadoOK = False
                        Exit For
                    End If
                Next
            End If
        End If

        ' Moves the error indication to the first failing field.
        If blnEsValidadoOK = False Then Me.CampoValidacionSetErrorOnFirstItem()

        ' The result is False whenever a warning box was open, even though the field checks were
        ' skipped.
        Validar = blnEsValidadoOK And blnEsValidadoLiquidez

    End Function
#End Region

End Class
