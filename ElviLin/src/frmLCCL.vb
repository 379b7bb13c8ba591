' A window takes an email address and a 24-character hexadecimal key, checks them, and activates
' either through a background worker or, through option 1, by handing both values to the frmLCAM
' dialog. On accept, the form starts ThreadAL on a new thread and blocks on a modal wait screen
' that the worker closes when done. The form then reads the worker's outcome flag and messages.
' The worker encrypts its inputs with Lccre, calls GTL, decrypts the reply and maps its result
' code to a success or error message. Only on success does the form save the returned value, the
' key and the email, and change the license mode.
Imports RalvoNia
Imports GTAyudaDeIconos
Imports QuameDor
Imports CysaTo
Imports GTAccesoCapaDatosSoporte
Imports DorraVik
Imports enModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla
Imports AlroVio
Imports MitaVo
Imports TelsaTra


Public Class frmLCCL
    Inherits frmBase

    ''' <summary>
    ''' Worker run on a separate thread. It reports back only through the inherited
    ''' BaseThreadExitoso, MsjResultado and MsjError, and through CV, which the form reads after the
    ''' wait screen closes.
    ''' </summary>
    Private Class ThreadAL
        Inherits BaseThread

        ''' <summary>
        ''' Wait screen owned by the form; the worker only asks it to close.
        ''' </summary>
        Private _frmEspera As frmEspera = Nothing
        Private _strEmail As String = String.Empty
        Private _strCL As String = String.Empty
        Private _strFX As String = String.Empty
        ''' <summary>
        ''' Decrypted value filled by EvaluarResultado and exposed through CV; it stays empty when
        ''' the reply has no value.
        ''' </summary>
        Private _strCV As String = String.Empty


        ''' <summary>
        ''' Stores the plain inputs; nothing is encrypted or sent until IniciarThread runs.
        ''' </summary>
        Public Sub New(ByVal frmEspera As frmEspera, ByVal strEmail As String, ByVal strCL As String, ByVal strFX As String)
            MyBase.New()

            _frmEspera = frmEspera
            _strEmail = strEmail
            _strCL = strCL
            _strFX = strFX
        End Sub

        ''' <summary>
        ''' Runs in two stages, each with its own error text: 81605 if GTL._B fails, in which case
        ''' no request is made, and 81613 if encrypting, the GTL._A call or evaluation throws. Each
        ''' failure sets BaseThreadExitoso to False and passes the innermost exception message as
        ''' the argument.
        ''' </summary>
        Private Sub ManejarAL()
            Dim strGuid As String = String.Empty
            Dim strEmail As String = String.Empty
            Dim strCL As String = String.Empty
            Dim strCV As String = String.Empty
            Dim strCT As String = String.Empty
            Dim strCI As String = String.Empty
            Dim strResultado As String = String.Empty
            Dim GTL As New GTL.GTL()

            Try
                GTL._B()
            Catch ex As Exception
                BaseThreadExitoso = False
                MsjError = SoporteDeIdiomas.TomarTextoConArgs(81605, DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex))
                Exit Sub
            End Try

            Try
                'Se cifran valores
                Lccre.EcrDE("1", strGuid)
                Lccre.EcrDE(_strEmail, strEmail)
                ' EcrCA builds strCI from the email, the key and the FX preference; that combined
                ' value, not the raw key, is what gets encrypted into strCL for the request.
                Lccre.EcrCA(Lccre.enTA.TI, _strEmail, _strCL, _strFX, strCI)
                Lccre.EcrDE(strCI, strCL)
                'Se hace el llamado al WS
                GTL._A(strGuid, strEmail, strCL, strCV, strResultado, strCT, Nothing)

                ' The three reply strings are read as they stand after the call; any left empty
                ' are handled in EvaluarResultado as no value, no code (NoDefinido) or no detail.
                EvaluarResultado(strCV, strResultado, strCT)
            Catch ex As Exception
                BaseThreadExitoso = False
                MsjError = SoporteDeIdiomas.TomarTextoConArgs(81613, DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex))
                Exit Sub
            End Try
        End Sub

        ''' <summary>
        ''' Decrypts the reply fields and sets the outcome. Success is reported only for the two
        ''' CV-created codes and the two CL codes; every other code, including an undefined one,
        ''' ends with BaseThreadExitoso False. Some failures show the server detail strCT, others a
        ''' fixed text.
        ''' </summary>
        Private Sub EvaluarResultado(ByVal strCV As String, ByVal strResultado As String, ByVal strCT As String)
            Dim strError As String = String.Empty
            Dim intResultado As Integer = -1

            Try
                'Guarda licencia
                If strCV.Length > 0 Then
                    ' Decrypts into the field, so CV is filled even when the result code later
                    ' turns out to be a failure.
                    Lccre.DcrDE(strCV, _strCV)
                End If

                'Evalua resultado
                If strResultado.Length > 0 Then
                    Lccre.DcrDE(strResultado, strResultado)
                    ' The same variable is passed as source and target, and its text is then
                    ' converted. A non-numeric text makes Convert.ToInt32 throw, which lands in
                    ' the Catch below and shows message 81612 with the exception text.
                    intResultado = Convert.ToInt32(strResultado)
                Else
                    ' An empty code is mapped to NoDefinido, which no Case names, so it falls into
                    ' Case Else.
                    intResultado = enGSKV2Resultado.NoDefinido
                End If

                'Error info
                If strCT.Length > 0 Then
                    ' The decrypted detail is used as the argument of message 81610 further down.
                    Lccre.DcrDE(strCT, strCT)
                End If

                Select Case intResultado
                    Case enGSKV2Resultado.CVCreadoExisto, enGSKV2Resultado.CVNuevoCreado
                        BaseThreadExitoso = True
                        MsjResultado = SoporteDeIdiomas.TomarTexto(81606)
                        Exit Sub
                    ' Also counted as success, but with message 81607 instead of 81606, so the
                    ' form still saves the values and changes the mode.
                    Case enGSKV2Resultado.CLinstalacionDiferente, enGSKV2Resultado.CLSobrepasaMaxNroAlActivaciones
                        BaseThreadExitoso = True
                        MsjResultado = SoporteDeIdiomas.TomarTexto(81607)
                        Exit Sub
                    ' These codes fail with the detail text inserted into 81610, even when that
                    ' text is empty.
                    Case enGSKV2Resultado.OK, _
                         enGSKV2Resultado.AparatoInvalido, _
                         enGSKV2Resultado.ClavesActivacionInvalidas, _
                         enGSKV2Resultado.SessionCerrada

                        BaseThreadExitoso = False
                        MsjError = SoporteDeIdiomas.TomarTextoConArgs(81610, strCT)
                        Exit Sub
                    ' These fail with the fixed text 81608 and no server detail.
                    Case enGSKV2Resultado.VersionesDiferentes, _
                         enGSKV2Resultado.EmailInvalido, _
                         enGSKV2Resultado.IdentificadorHWModificado, _
                         enGSKV2Resultado.IdentificadorHWInvalido

                        BaseThreadExitoso = False
                        MsjError = SoporteDeIdiomas.TomarTexto(81608)
                        Exit Sub
                    Case enGSKV2Resultado.CVCreadoDiferente
                        BaseThreadExitoso = False
                        MsjError = SoporteDeIdiomas.TomarTexto(81609)
                        Exit Sub
                    Case Else
                        BaseThreadExitoso = False
                        ' Unlisted codes show the server detail when one came back; for example,
                        ' code NoDefinido with an empty strCT gives the generic 81611.
                        If strCT.Length > 0 Then
                            MsjError = SoporteDeIdiomas.TomarTextoConArgs(81610, strCT)
                        Else
                            MsjError = SoporteDeIdiomas.TomarTexto(81611)
                        End If
                End Select

            Catch ex As Exception
                BaseThreadExitoso = False
                ' Uses ex.Message directly, not the innermost exception message used by ManejarAL.
                MsjError = SoporteDeIdiomas.TomarTextoConArgs(81612, ex.Message)
                Exit Sub
            End Try
        End Sub

        Public ReadOnly Property CV() As String
            Get
                Return _strCV
            End Get
        End Property

        ''' <summary>
        ''' Entrada del hilo: pide la activacion al servicio de licencias, deja el resultado en
        ''' BaseThread y cierra la pantalla de espera.
        ''' </summary>
        Public Overrides Sub IniciarThread()
            ' Marks the worker as running for code that inspects BaseThreadCorriendo. ManejarAL
            ' and EvaluarResultado both catch Exception, so after their failures the flag is still
            ' cleared and MataMe still reached.
            MyBase.BaseThreadCorriendo = True
            Me.ManejarAL()
            MyBase.BaseThreadCorriendo = False

            ' La pantalla de espera se cierra en su propio hilo. Si aun no se ha mostrado, MataMe
            ' solo deja la marca de cierre y la pantalla se cierra al mostrarse.
            _frmEspera.MataMe(Me, EventArgs.Empty)
        End Sub
    End Class

#Region " Creacion de la clase y Destruccion de la misma (New / Dispose) "

    ''' <summary>
    ''' Order matters. ModoPantalla must be set before InicializarPantalla and the positioning step
    ''' read it. InicializarPantalla creates PantallaBackgroundPaint, which positioning and titles
    ''' use. Field heights are set before positioning computes the form height from txtCL.
    ''' </summary>
    Public Sub New()

        InitializeComponent()

        ModoPantalla = enModoPantalla.ValorDatos
        InicializarPantalla()

        'Presentación visual
        InicializarControlesPresentacionVisual()

        'Se inicializa el posicionamiento de los controles
        InicializarControlesPosicion()

        'Se inicializan los eventos de la pantalla.
        InicializarEventosDePantalla()

        'Se inicializan los controles
        InicializarControles()

        'Se inicializan los campos titulos
        InicializarCamposTitulos()

        'Se inicializa la validación
        InicializarValidacion()

        'Finalmente, se marca que el control fue inicializado completamente.
        EsInitializado = True

    End Sub

#End Region

#Region " Metodos de la clase "

    '---------------------------------------------------------------------------------------
    ' Procedure	: InicializarPantalla
    ' Purpose	: Inicializa los campos propios del formulario.
    '---------------------------------------------------------------------------------------
    '
    Private Sub InicializarPantalla()
        PermiteCambiarTamano = False
        PermiteCerrar = True
        ' Must exist before InicializarControlesPosicion and InicializarCamposTitulos, which both
        ' call into it.
        PantallaBackgroundPaint = New BackgroundSkinPantellaStandard()

        Select Case ModoPantalla
            Case enModoPantalla.ValorDatos
                Header = SoporteDeIdiomas.TomarTexto(80202)
                HeaderImage = My.Resources.Licencia48x48
        End Select

        ' Registers option 1 with F12; OpcionSelected receives 1 for it and opens manual
        ' activation.
        SetButtonOpcion1Visible(True, My.Resources.LicenciaActivacionManual_24x24, Nothing, SoporteDeIdiomas.TomarTexto(80203), Keys.F12)

    End Sub

    '---------------------------------------------------------------------------------------
    ' Procedure	: InicializarControlesPresentacionVisual
    ' Purpose	: Se actualiza la presentación visual de la pantalla.
    '---------------------------------------------------------------------------------------
    '
    Private Sub InicializarControlesPresentacionVisual()
        'Se recuperar la información de formato
        Dim fuenteControles As Font = Nothing
        Dim intCamposTamano As Integer = -1
        Dim intCamposContenidoTextoTamano As Integer = -1
        Dim intCamposTamanoItem As Integer = -1
        fuenteControles = SchemaFuente.FuenteCamposContenido
        intCamposTamano = SchemaFuente.CampoTamano
        intCamposContenidoTextoTamano = SchemaFuente.CamposContenidoTextoTamano
        intCamposTamanoItem = SchemaFuente.CampoTamanoItem

        '-----------------------------[ txtEmail - txtCL Font, Height ]---------------------------------------------
        txtEmail.Font = fuenteControles
        txtCL.Font = fuenteControles

        txtEmail.Height = intCamposTamano
        txtCL.Height = intCamposTamano
    End Sub

    '---------------------------------------------------------------------------------------
    ' Procedure	: InicializarControlesPosicion
    ' Purpose	: Inicializa el posicionamiento de los controles
    '---------------------------------------------------------------------------------------
    '
    Private Sub InicializarControlesPosicion()
        'Borde, altura y anchode controles
        Dim blnEnabled As Boolean
        Dim intBotoneHeight, intIncrVert, intWidht, intCamposIncrHorz, intBorde As Integer
        Dim intLineaTope As Integer = -1
        intBorde = -1
        intCamposIncrHorz = -1
        intIncrVert = -1
        intBotoneHeight = -1
        blnEnabled = False
        intWidht = 325

        ' The first field starts below the header line plus one border and the title font size,
        ' leaving room for the title that InicializarCamposTitulos draws above the field.
        intLineaTope = PantallaBackgroundPaint.CabeceraLineaTope() + SchemaFuente.PantallaBorde + SchemaFuente.CamposTitulosFuenteTamano
        intBorde = SchemaFuente.PantallaBorde
        intCamposIncrHorz = SchemaFuente.PantallaControlesIncrHorz
        intIncrVert = SchemaFuente.CampoIncrementoVerticalConCabecera
        intBotoneHeight = SchemaFuente.BotoneHeight

        ' The constructor fixes ModoPantalla to ValorDatos, so both fields are enabled here.
        blnEnabled = (ModoPantalla = enModoPantalla.ValorDatos Or ModoPantalla = enModoPantalla.ValorDatosGuia)

        '-----------------------------[ Email ]--------------------------------------------------
        txtEmail.Top = intLineaTope
        txtEmail.Left = intBorde * 2
        txtEmail.Width = intWidht
        txtEmail.Enabled = blnEnabled

        '-----------------------------[ txtCL ]--------------------------------------------------
        txtCL.Top = intLineaTope + intIncrVert
        txtCL.Left = intBorde * 2
        txtCL.Width = intWidht
        txtCL.Enabled = blnEnabled

        '-----------------------------[ Formulario ]-------------------------------------------
        Me.Width = intBorde * 4 + intWidht * 1 + intCamposIncrHorz * 0
        ' Height is the bottom of txtCL plus the button row and three borders.
        Me.Height = txtCL.Top + txtCL.Height + intBotoneHeight + intBorde * 3

    End Sub

    '---------------------------------------------------------------------------------------
    ' Procedure	: InicializarCamposTitulos
    ' Purpose	: Inicializa los campos titulos del formulario.
    '---------------------------------------------------------------------------------------
    '
    Private Sub InicializarCamposTitulos()

        'Descripción
        PantallaBackgroundPaint.LlevarTextoTitulo(txtEmail, SoporteDeIdiomas.TomarTexto(12034), True)
        PantallaBackgroundPaint.LlevarTextoTitulo(txtCL, SoporteDeIdiomas.TomarTexto(80409), True)
    End Sub

    '---------------------------------------------------------------------------------------
    ' Procedure	: InicializarValidacion
    ' Purpose	: Inicializar validaciones
    '---------------------------------------------------------------------------------------
    '
    Private Sub InicializarValidacion()
        ' Both fields are required and fail when empty after trimming; the text ids match the
        ' titles set in InicializarCamposTitulos.
        If ModoPantalla <> enModoPantalla.VerAuditoria Then
            'Descripcion
            Me.CampoValidacionAgregar(New CampoValidacionTextBox(Me, Me.errProveedor, CampoValidacionBase.enValidacionTipo.CampoRequerido_EmptyTrim, txtEmail, 12034, True, 49), True)
            Me.CampoValidacionAgregar(New CampoValidacionTextBox(Me, Me.errProveedor, CampoValidacionBase.enValidacionTipo.CampoRequerido_EmptyTrim, txtCL, 80409, True, 24), True)

        End If

    End Sub

    Private Sub InicializarEventosDePantalla()
    End Sub

    Private Sub InicializarControles()
        InicializarVarias()
    End Sub

    Private Sub InicializarVarias()
    End Sub

    ''' <summary>
    ''' Maneja todos los eventos generados por las opciones del menu.
    ''' </summary>
    ''' <param name="iNroDeOpcion">Nro de Opcion del Menu.</param>
    ''' <remarks></remarks>
    Protected Overrides Sub OpcionSelected(ByVal iNroDeOpcion As Integer)
        ' Only option 1 is handled; other numbers do nothing.
        Select Case iNroDeOpcion
            Case 1
                ManejarActivacionManual()
        End Select
    End Sub

    ''' <summary>
    ''' Maneja la funcionalidad de activación manual de la aplicación.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ManejarActivacionManual()
        Dim frmLCAM As frmLCAM = Nothing

        ' Validar runs first, so the manual dialog receives an email that passed the format check
        ' and a 24-character hex key.
        If Validar() Then
            frmLCAM = New frmLCAM(txtEmail.Text.Trim(), txtCL.Text.Trim())
            frmLCAM.ShowDialog(Me)

            ' This form closes only when the manual dialog reports OK; otherwise it stays open for
            ' another try.
            If frmLCAM.ResultadoDePantalla = enResultadoDePantalla.OK Then
                CerrarPantalla(True, True)
            End If

            frmLCAM.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Runs the required-field checks first, then the format checks only on fields that passed
    ''' them, so a field carries at most one error. Every check runs even after a failure, so all
    ''' bad fields are marked at once.
    ''' </summary>
    Protected Overrides Function Validar() As Boolean
        Dim blnEsValido As Boolean = True
        Dim strError As String = String.Empty

        'Se evalua el ERROR PROVIDER
        blnEsValido = CampoValidacionValidarPrimerNivel()

        If CampoValidacionPassedValidacion(txtEmail) Then
            If Not SoporteEmail.ValidarEmailAddress(txtEmail.Text.Trim(), strError) Then
                CampoValidacionSetError(txtEmail, strError)
                blnEsValido = False
            End If
        End If

        If CampoValidacionPassedValidacion(txtCL) Then
            ' Length is checked before hex content. For example, "ABC" fails on length and the hex
            ' check is skipped; both paths show 81603.
            If txtCL.Text.Trim.Length <> 24 Then
                CampoValidacionSetError(txtCL, SoporteDeIdiomas.TomarTexto(81603))
                blnEsValido = False
            Else
                If Not Lccre.VerificarHexValido(txtCL.Text.Trim) Then
                    CampoValidacionSetError(txtCL, SoporteDeIdiomas.TomarTexto(81603))
                    blnEsValido = False
                End If
            End If
        End If

        Return blnEsValido
    End Function

    ''' <summary>
    ''' Maneja el clic del boton acetar (Crear/Editar)
    ''' </summary>    
    Protected Overrides Function Aceptar() As Boolean
        Dim blnResultado As Boolean = False

        ' Returns the worker's outcome: True only when activation succeeded and the values were
        ' saved.
        blnResultado = ManejarAL()
        Return blnResultado
    End Function

    ''' <summary>
    ''' Blocks the UI on a modal wait screen while the worker runs, then acts on its outcome. Values
    ''' are saved and ModoL set only when the worker reports success. Failures and exceptions show
    ''' message 81604 with the error text below two line breaks.
    ''' </summary>
    Private Function ManejarAL() As Boolean
        Dim blnResultado As Boolean = False
        Dim frmEspera As frmEspera = Nothing
        Dim objThreadAL As ThreadAL = Nothing
        Dim thdr As System.Threading.Thread = Nothing
        Dim strMsjError As String = String.Empty

        Try
            'Se crea el cartel de espera
            frmEspera = AyudaPantalla.CrearMensajeEspera(Me, SoporteDeIdiomas.TomarTexto(80005))

            ' Texts are trimmed here, so the worker and the saved values use the same key and
            ' email that Validar checked.
            objThreadAL = New ThreadAL(frmEspera, txtEmail.Text.Trim, txtCL.Text.Trim, SistemaPreferencias.FX)

            ' The thread is started before ShowDialog, which returns once the worker calls MataMe
            ' at the end of IniciarThread.
            thdr = New System.Threading.Thread(AddressOf objThreadAL.IniciarThread)
            thdr.Start()

            frmEspera.ShowDialog(Me)

            ' Read after ShowDialog returns; the worker sets its results before calling MataMe.
            If objThreadAL.BaseThreadExitoso Then

                'Se actualizan valores
                SoporteInfoSistema.EditarInfoSistema(enDBInfoSistema.CV, objThreadAL.CV)
                ' CV is saved as the worker left it, which may be empty if the reply carried no
                ' value.
                SoporteInfoSistema.EditarInfoSistema(enDBInfoSistema.CL, txtCL.Text.Trim())
                SoporteInfoSistema.EditarInfoSistema(enDBInfoSistema.Email, txtEmail.Text.Trim())

                ' Set only after the three values are stored.
                SistemaPreferencias.ModoL = enModoL.ValidoMarcarBackup

                AyudaPantalla.MostrarMensajeModal(Me, Header, objThreadAL.MsjResultado, frmMsgBox.enMsgBoxTipo.Information)
                blnResultado = True
            Else
                ' Two line breaks separate the worker's message from the 81604 heading text.
                strMsjError = vbNewLine & vbNewLine & objThreadAL.MsjError
                AyudaPantalla.MostrarMensajeModal(Me, Header, SoporteDeIdiomas.TomarTextoConArgs(81604, strMsjError), frmMsgBox.enMsgBoxTipo.Error)
                blnResultado = False
            End If

        Catch ex As Exception
            strMsjError = vbNewLine & vbNewLine & DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            AyudaPantalla.MostrarMensajeModal(Me, Header, SoporteDeIdiomas.TomarTextoConArgs(81604, strMsjError), frmMsgBox.enMsgBoxTipo.Error)

            blnResultado = False
        Finally

            thdr = Nothing
            objThreadAL = Nothing

            ' The wait screen is disposed here on every path. An error while disposing is ignored,
            ' so the function still returns its result.
            If Not frmEspera Is Nothing Then
                Try
                    frmEspera.Dispose()
                    frmEspera = Nothing
                Catch ex As Exception
                End Try
            End If
        End Try

        Return blnResultado
    End Function

#End Region

End Class
