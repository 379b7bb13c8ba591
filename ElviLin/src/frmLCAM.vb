' Displays a value that Lccre.EcrCA builds from the e-mail, the CL string and the FX preference,
' takes a 48-character entry from the user, checks it and stores it on acceptance. The constructor
' stores its arguments and fills txtCA before the layout steps, because txtCV is placed below
' txtCA's resulting height; fonts, positions, titles and validators follow. Validar runs the
' registered required-field checks and then checks txtCV's length and hex form. It also decodes
' the entry and re-encodes it against _strCL, and the result must reproduce the entry. Aceptar
' delegates to ManejarAL, which writes three system info entries, switches ModoL to Autorizable
' and shows a confirmation.
Option Explicit On

Imports Quiksoft.EasyMail.SMTP
Imports Quiksoft.EasyMail.MIME
Imports Quiksoft.EasyMail.Mailboxes
Imports RalvoNia
Imports GTAccesoCapaDatosSoporte
Imports MitaVo


Public Class frmLCAM
    Inherits ElviLin.frmBase

    'enumeradores
    'constantes
    'estructuras
    'variables privadas
    Dim _strEmail As String = String.Empty
    ''' <summary>
    ''' _strEmail and _strCL hold the constructor arguments; both are inputs to EcrCA, _strCL is
    ''' also used by EcrCV when checking txtCV, and ManejarAL stores both.
    ''' </summary>
    Dim _strCL As String = String.Empty
    'eventos publicos
    'propiedades publicas
    'variables protegidas
    'metodos publicos
    Public Sub New(ByVal strEmail As String, ByVal strCL As String)

        MyBase.New()

        'This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' AltaFormulario selects the header in InicializarPantalla and keeps InicializarValidacion
        ' from exiting early.
        Me.ModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla.AltaFormulario
        _strEmail = strEmail
        _strCL = strCL


        'despues de InitializeComponent
        'inicializaciones
        InicializarPantalla()
        ' Runs before the layout steps so that txtCA already holds its text when
        ' InicializarControlesPosicion reads txtCA.Height.
        InicializarControles()
        InicializarControlesPresentacionVisual()
        InicializarControlesPosicion()
        InicializarEventosDePantalla()
        InicializarCamposTitulos()
        InicializarValidacion()

        'añadido por mi, yo decido
        Me.EsInitializado = True
    End Sub

    'propiedades
    'metodos protegidos
    'metodos privados
    Private Sub InicializarPantalla()
        ' The form has a fixed size and no Resize handler, so the layout computed once in
        ' InicializarControlesPosicion stays as it is.
        Me.PermiteCambiarTamano = False
        Me.PermiteCerrar = True

        Me.PantallaBackgroundPaint = New DorraVik.BackgroundSkinPantellaStandard


        Select Case Me.ModoPantalla
            Case DorraVik.IBackgroundSkinBase.enModoPantalla.AltaFormulario

                ' Header text and image are set only for AltaFormulario; any other mode leaves
                ' them untouched.
                Me.Header = SoporteDeIdiomas.TomarTexto(80203)
                Me.HeaderImage = My.Resources.LicenciaActivacionManual_48x48
        End Select

    End Sub
    Private Sub InicializarControlesPresentacionVisual()
        Dim strNombreFuente As Font = Nothing
        Dim intTamanoFuente As Integer = -1
        Dim intAlturaTextBox As Integer = -1
        Dim intPosicionTop As Integer = -1

        intPosicionTop = -1


        strNombreFuente = DorraVik.SchemaFuente.FuenteCamposContenido
        intTamanoFuente = DorraVik.SchemaFuente.CampoTamano
        intAlturaTextBox = DorraVik.SchemaFuente.CamposContenidoTextoTamano
        intPosicionTop = DorraVik.SchemaFuente.CampoTamanoItem

        Me.txtCA.Font = strNombreFuente
        Me.txtCV.Font = strNombreFuente

        ' Both boxes start at the CampoTamano height; txtCA is switched to AutoSizeHeight during
        ' positioning.
        Me.txtCA.Height = intTamanoFuente
        Me.txtCV.Height = intTamanoFuente
    End Sub
    Private Sub InicializarControlesPosicion()
        Dim intIncrementoFilaVertical As Integer = -1
        Dim intAnchoTextBox As Integer = -1
        Dim intAnchoLabels As Integer = -1
        Dim intIncrementoLeft As Integer = -1
        Dim intPosicionLeft As Integer = -1
        Dim intPosicionTop As Integer = -1
        Dim intIncrVert As Integer = -1

        intPosicionTop = -1
        intPosicionLeft = -1
        intIncrementoLeft = -1
        intIncrementoFilaVertical = -1
        intAnchoLabels = -1
        intAnchoTextBox = 400
        intIncrVert = -1

        'situo el titulo a mi gusto
        intPosicionTop = Me.PantallaBackgroundPaint.CabeceraLineaTope + DorraVik.SchemaFuente.PantallaBorde + DorraVik.SchemaFuente.CamposTitulosFuenteTamano
        intPosicionLeft = DorraVik.SchemaFuente.PantallaBorde
        intIncrementoLeft = DorraVik.SchemaFuente.PantallaControlesIncrHorz
        intIncrementoFilaVertical = DorraVik.SchemaFuente.CampoIncrementoVerticalConCabecera
        intAnchoLabels = DorraVik.SchemaFuente.BotoneHeight
        intIncrVert = DorraVik.SchemaFuente.PantallaControlesIncrVert


        'posiciones
        txtCA.AutoSizeHeight = True
        txtCA.Top = intPosicionTop
        txtCA.Left = intPosicionLeft * 2
        txtCA.Width = intAnchoTextBox
        txtCA.Enabled = False

        ' txtCV sits PantallaControlesIncrVert below the bottom of txtCA.
        txtCV.Top = txtCA.Top + txtCA.Height + intIncrVert
        txtCV.Left = intPosicionLeft * 2
        txtCV.Width = intAnchoTextBox
        txtCV.Enabled = True


        ' Two borders on each side of the 400-wide boxes; for example, PantallaBorde 10 gives 440.
        Me.Width = (intPosicionLeft * 4) + (intAnchoTextBox * 1) + (intIncrementoLeft * 0)
        ' Below txtCV the form keeps a band one BotoneHeight tall plus three borders.
        Me.Height = Me.txtCV.Top + Me.txtCV.Height + intAnchoLabels + (intPosicionLeft * 3)
    End Sub
    Private Sub InicializarCamposTitulos()
        ' The titles use the same text ids, 80410 and 80411, that the validators receive in
        ' InicializarValidacion.
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtCA, SoporteDeIdiomas.TomarTexto(80410), True)
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtCV, SoporteDeIdiomas.TomarTexto(80411), True)
    End Sub
    Private Sub InicializarValidacion()

        If Me.ModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla.Informacion Then
            Exit Sub
        End If

        ' txtCA gets the multiline validator to match its auto-height use; both fields are
        ' Obligatorio.
        Me.CampoValidacionAgregar(New QuameDor.CampoValidacionTextBoxMultiline(Me, Me.errProveedor,
                                                QuameDor.CampoValidacionBase.enValidacionTipo.Obligatorio,
                                                Me.txtCA, 80410, True), True)

        ' The 48 passed here is the same length that Validar later enforces on the trimmed text.
        Me.CampoValidacionAgregar(New QuameDor.CampoValidacionTextBox(Me, Me.errProveedor,
                                                QuameDor.CampoValidacionBase.enValidacionTipo.Obligatorio,
                                                Me.txtCV, 80411, True, 48), True)
    End Sub
    Private Sub InicializarEventosDePantalla()

    End Sub

    Private Sub InicializarControles()

        InicializarVarias()
    End Sub
    Private Sub InicializarVarias()
        ' txtCA.Text is passed as the last argument, and no other line in this form assigns
        ' txtCA.Text; the other inputs are enTA.Inactiva, the e-mail, the CL string and the FX
        ' preference.
        Lccre.EcrCA(Lccre.enTA.Inactiva, _strEmail, _strCL,
                    AlroVio.SistemaPreferencias.FX, Me.txtCA.Text)
        ' txtCV starts empty, so its required check fails until the user types a value.
        Me.txtCV.Text = String.Empty
    End Sub

    Protected Overrides Function Validar() As Boolean
        Dim blnValido As Boolean = True
        Dim dtFechaRegistrada As Date = Nothing
        Dim strClaveSerial As String = String.Empty
        Dim strClaveRegistrada As String = String.Empty
        Dim strFechaRegistrada As String = String.Empty

        Dim smtpEnviaMensaje As SMTP = Nothing

        ' This first-level result is kept and returned at the end, so a failure on txtCA still
        ' fails validation even when txtCV passes the extra checks below.
        blnValido = Me.CampoValidacionValidarPrimerNivel

        ' The extra checks run only when txtCV itself passed first-level validation, and each
        ' failure sets the same message 81628 on txtCV and returns False at once.
        If Me.CampoValidacionPassedValidacion(Me.txtCV) Then
            ' Length is tested on the trimmed text, so surrounding spaces are tolerated, while 47
            ' or 49 characters fail here.
            If Me.txtCV.Text.Trim.Length <> 48 Then
                Me.CampoValidacionSetError(Me.txtCV, SoporteDeIdiomas.TomarTexto(81628))
                Return False
            End If
            If Not Lccre.VerificarHexValido(Me.txtCV.Text.Trim) Then
                Me.CampoValidacionSetError(Me.txtCV, SoporteDeIdiomas.TomarTexto(81628))
                Return False
            End If
            Try
                strClaveRegistrada = AlroVio.SistemaPreferencias.FX

                ' DcrCV is given the entry and dtFechaRegistrada; EcrCV is given _strCL, the FX
                ' preference and that date, and produces strFechaRegistrada. The entry passes only
                ' if that result equals the trimmed entry exactly.
                Lccre.DcrCV(Me.txtCV.Text.Trim, dtFechaRegistrada)
                Lccre.EcrCV(_strCL, strClaveRegistrada, dtFechaRegistrada, strFechaRegistrada)

                If strFechaRegistrada <> Me.txtCV.Text.Trim Then
                    Me.CampoValidacionSetError(Me.txtCV, SoporteDeIdiomas.TomarTexto(81628))
                    Return False
                End If
            Catch
                Me.CampoValidacionSetError(Me.txtCV, SoporteDeIdiomas.TomarTexto(81628))
                Return False
            End Try
        End If

        Return blnValido
    End Function
    Protected Overrides Function Aceptar() As Boolean
        Dim blnOK As Boolean = True

        ' The acceptance result comes entirely from ManejarAL.
        blnOK = Me.ManejarAL

        Return blnOK
    End Function
    Private Function ManejarAL() As Boolean
        Dim blnOK As Boolean = False
        Dim strSerialError As String = String.Empty

        Try
            ' Stores the trimmed entry, the CL string and the e-mail as three system info entries,
            ' in that order.
            SoporteInfoSistema.EditarInfoSistema(enDBInfoSistema.ClaveAutorizacion, Me.txtCV.Text.Trim)
            SoporteInfoSistema.EditarInfoSistema(enDBInfoSistema.IDEquipoAct, _strCL)
            SoporteInfoSistema.EditarInfoSistema(enDBInfoSistema.EmailSoporte, _strEmail)

            ' ModoL changes only after all three writes return without an exception.
            AlroVio.SistemaPreferencias.ModoL = AlroVio.enModoL.Autorizable
            AyudaPantalla.MostrarMensajeModal(Me, Me.Header, SoporteDeIdiomas.TomarTexto(81606), frmMsgBox.enMsgBoxTipo.Information, frmMsgBox.enMsgBoxBotones.OK, "", "", "")

            blnOK = True

        Catch ex As Exception
            blnOK = False
        End Try

        Return blnOK
    End Function
    'metodos friend
    'metodos estaticos
End Class
