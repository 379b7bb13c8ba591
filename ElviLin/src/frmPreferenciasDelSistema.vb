' Defines the system preferences dialog that edits the outgoing mail settings: SMTP server, port,
' authentication mode, account and password. The constructor runs a fixed chain: layout, loading
' of stored configuration values, field titles, then validators. `EsInitializado` is set last, so
' that combo events fired during loading are ignored. `LlevarAutentificacion` is the one place
' that links the selected authentication mode to the account and password fields, enabling or
' clearing them and toggling whether the account is required. On accept, `Validar` checks the
' fields and `Editar` writes each one back inside a single transaction.
Imports CysaTo.HelperClasses
Imports GTAccesoCapaDatosSoporte
Imports RalvoNia
Imports DorraVik
Imports QuameDor
Imports Quiksoft.EasyMail.SMTP

Public Class frmPreferenciasDelSistema

#Region " Pantalla - Formularios - Controles - Comportamientos "
    ''' <summary>
    ''' Builds the form in a set order. `InicializarControles` must run before
    ''' `InicializarCamposTitulos` and `InicializarValidacion`, because both read
    ''' `txtSMTPCuenta.Enabled`, which only reflects the stored mode after loading.
    ''' </summary>
    Public Sub New()
        Me.InitializeComponent()

        ' Propiedades de Pantallas
        MyBase.ModoPantalla = IBackgroundSkinBase.enModoPantalla.EditarSoloLectura

        ' Variables de Pantalla
        Me.InicializarPantalla()

        ' Controles - Posicion
        Me.InicializarControlesPresentacionVisual()
        Me.InicializarControlesPosicion()
        Me.InicializarEventosDePantalla()

        ' Controles - Carga
        Me.InicializarControles()

        ' Campos - Titulos
        Me.InicializarCamposTitulos()

        ' Validacion
        Me.InicializarValidacion()

        ' Flag - Se inicializo correctamente
        Me.EsInitializado = True
    End Sub

    ''' <summary>
    ''' Sets the fixed-size, closable dialog frame, its standard background painter and the
    ''' localized header text and image.
    ''' </summary>
    Private Sub InicializarPantalla()
        ' Propiedades de Pantallas
        MyBase.PermiteCambiarTamano = False
        MyBase.PermiteCerrar = True

        ' Estilo
        MyBase.PantallaBackgroundPaint = New BackgroundSkinPantellaStandard()

        ' Carga de Titulos y Documentacion
        MyBase.Header = MitaVo.SoporteDeIdiomas.TomarTexto(60200)
        MyBase.HeaderImage = My.Resources.PreferenciasDelSistema_48x48
    End Sub

    ''' <summary>
    ''' Gives all five input controls the same font and height from the shared font schema. The
    ''' combo uses `HeightFixed` plus a separate item height, instead of `Height`.
    ''' </summary>
    Private Sub InicializarControlesPresentacionVisual()
        Dim font As Font = Nothing
        Dim fontControlHeight As Integer = -1
        Dim fontControlItemHeight As Integer = -1
        Dim fontItemsHeight As Integer = -1

        ' Obtener estilos
        font = SchemaFuente.FuenteCamposContenido
        fontControlHeight = SchemaFuente.CampoTamano
        fontItemsHeight = SchemaFuente.CamposContenidoTextoTamano
        fontControlItemHeight = SchemaFuente.CampoTamanoItem

        ' Aplicar estilos            
        Me.txtSMTPServer.Font = font
        Me.txtSMTPPuerto.Font = font
        Me.cboAutentificacion.Font = font
        Me.txtSMTPCuenta.Font = font
        Me.txtSMTPContrasena.Font = font
        Me.txtSMTPServer.Height = fontControlHeight
        Me.txtSMTPPuerto.Height = fontControlHeight
        Me.cboAutentificacion.HeightFixed = fontControlHeight
        Me.txtSMTPCuenta.Height = fontControlHeight
        Me.txtSMTPContrasena.Height = fontControlHeight
        Me.cboAutentificacion.ItemHeight = fontControlItemHeight
    End Sub

    ''' <summary> Inicializar dimensiones </summary>
    Private Sub InicializarControlesPosicion()
        Dim controlesTop As Integer = -1
        Dim controlesLeft As Integer = -1
        Dim updownIncrHorz As Integer = -1
        Dim incrementoVertical As Integer = -1
        Dim controlHeight As Integer = -1
        Dim controlesWidth As Integer

        ' Tamanos generales
        controlesWidth = 400

        ' PosicionTop
        controlesTop = Me.PantallaBackgroundPaint.CabeceraLineaTope() + SchemaFuente.PantallaBorde + SchemaFuente.CamposTitulosFuenteTamano

        ' PosicionLeft
        controlesLeft = SchemaFuente.PantallaBorde

        ' Tamanos generales de elemntos
        updownIncrHorz = SchemaFuente.PantallaControlesIncrHorz
        incrementoVertical = SchemaFuente.CampoIncrementoVerticalConCabecera

        ' Alto del boton
        controlHeight = SchemaFuente.BotoneHeight

        ' Switch - PRIMERA COLUMNA
#Region " PRIMERA COLUMNA "
        ' Control - 
        Me.txtSMTPServer.Top = controlesTop
        ' Fields sit at twice the screen border from the left edge, so with a border of 10 the
        ' column starts at x = 20.
        Me.txtSMTPServer.Left = controlesLeft * 2
        Me.txtSMTPServer.Width = controlesWidth
        Me.txtSMTPServer.Enabled = True

        ' Control - 
        Me.txtSMTPPuerto.Top = controlesTop + incrementoVertical * 1
        Me.txtSMTPPuerto.Left = controlesLeft * 2
        Me.txtSMTPPuerto.Width = controlesWidth
        Me.txtSMTPPuerto.Enabled = True

        ' Control - 
        Me.cboAutentificacion.Top = controlesTop + incrementoVertical * 2
        Me.cboAutentificacion.Left = controlesLeft * 2
        Me.cboAutentificacion.Width = controlesWidth
        Me.cboAutentificacion.Enabled = True

        ' Control - 
        Me.txtSMTPCuenta.Top = controlesTop + incrementoVertical * 3
        Me.txtSMTPCuenta.Left = controlesLeft * 2
        Me.txtSMTPCuenta.Width = controlesWidth
        Me.txtSMTPCuenta.Enabled = True

        ' Control - 
        Me.txtSMTPContrasena.Top = controlesTop + incrementoVertical * 4
        Me.txtSMTPContrasena.Left = controlesLeft * 2
        Me.txtSMTPContrasena.Width = controlesWidth
        Me.txtSMTPContrasena.Enabled = True

#End Region

        ' Tamano
        Me.Width = controlesLeft * 4 + controlesWidth * 1 + updownIncrHorz * 0
        ' The height runs to the bottom of the password field, then adds one button height and
        ' three border widths for the button area and bottom margin.
        Me.Height = Me.txtSMTPContrasena.Top + Me.txtSMTPContrasena.Height + controlHeight + controlesLeft * 3
    End Sub

    ''' <summary>
    ''' Attaches localized titles to each field; the boolean marks the title as required. Server,
    ''' port and authentication are always required, and the password is never required.
    ''' </summary>
    Private Sub InicializarCamposTitulos()
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtSMTPServer, MitaVo.SoporteDeIdiomas.TomarTexto(60400), True)
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtSMTPPuerto, MitaVo.SoporteDeIdiomas.TomarTexto(60401), True)
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboAutentificacion, MitaVo.SoporteDeIdiomas.TomarTexto(60404), True)
        ' Account starts as required when the loaded mode enabled it, password as optional.
        ' LlevarAutentificacion redraws the account title with the selected mode.
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtSMTPCuenta, MitaVo.SoporteDeIdiomas.TomarTexto(60402), Me.txtSMTPCuenta.Enabled)
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtSMTPContrasena, MitaVo.SoporteDeIdiomas.TomarTexto(60403), False)
    End Sub

    ''' <summary> Inicializar Validacion </summary>
    Private Sub InicializarValidacion()
        '' Si esta mostrando una pantalla de consulta o es de solo lectura, no continua
        If Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.VerSoloLectura Then Exit Sub

        ' Validacion de controles
        Me.CampoValidacionAgregar(New CampoValidacionTextBox(Me, Me.errProveedor, _
                                                     CampoValidacionBase.enValidacionTipo.Texto, _
                                                     Me.txtSMTPServer, 60400, True, _
                                                     49), True)
        ' The port is validated as an integer at this first level; its range is checked separately
        ' in `Validar`.
        Me.CampoValidacionAgregar(New CampoValidacionTextBox(Me, Me.errProveedor, _
                                                     CampoValidacionBase.enValidacionTipo.Entero, _
                                                     Me.txtSMTPPuerto, 60401, True, _
                                                     5), True)
        Me.CampoValidacionAgregar(New CampoValidacionComboBoxDropDownList(Me, Me.errProveedor, _
                                                     Me.cboAutentificacion, 60404, _
                                                     Me.cboAutentificacion.SelectedItem Is Nothing, True), True)

        ' Account starts as required when the loaded mode enabled it. LlevarAutentificacion
        ' switches that flag with the selected mode.
        Me.CampoValidacionAgregar(New CampoValidacionTextBox(Me, Me.errProveedor, _
                                                     CampoValidacionBase.enValidacionTipo.Texto, _
                                                     Me.txtSMTPCuenta, 60402, Me.txtSMTPCuenta.Enabled, _
                                                     49), True)
        ' The password validator is registered as not required, and `LlevarAutentificacion` never
        ' changes that flag, so an empty password always passes the required check.
        Me.CampoValidacionAgregar(New CampoValidacionTextBox(Me, Me.errProveedor, _
                                                     CampoValidacionBase.enValidacionTipo.Texto, _
                                                     Me.txtSMTPContrasena, 60403, False, _
                                                     49), True)
    End Sub

    ''' <summary> Inicializar Eventos </summary>
    Private Sub InicializarEventosDePantalla()
        ' Selection changes in the authentication combo re-run `LlevarAutentificacion` once the
        ' form is initialized.
        AddHandler Me.cboAutentificacion.OnSelectedItemChanged, AddressOf Me._cboTipoOnSelectedItemChanged
    End Sub

#End Region

#Region " Control - Pantalla - Formulario "

    ''' <summary>
    ''' Loads the stored texts first, then fills the combo and applies the mode. As a result, stored
    ''' account and password values are wiped from the fields when the stored mode resolves to
    ''' general authentication.
    ''' </summary>
    Private Sub InicializarControles()
        ' Llevamos los valores iniciales del sistema
        Me.InicializarVarias()

        ' Autentificacion
        Me.InicializarAutentificacion()
        Me.LlevarAutentificacion()
    End Sub

    ''' <summary>
    ''' Copies the stored server, port, account and password values straight into the text boxes,
    ''' with no conversion or checking.
    ''' </summary>
    Private Sub InicializarVarias()
        ' SMTP Server
        Me.txtSMTPServer.Text = SoporteConfigSistema.ObtenerConfigSistemaItem(enDBConfigSistema.SMTPServer)
        Me.txtSMTPPuerto.Text = SoporteConfigSistema.ObtenerConfigSistemaItem(enDBConfigSistema.SMTPPuerto)
        Me.txtSMTPCuenta.Text = SoporteConfigSistema.ObtenerConfigSistemaItem(enDBConfigSistema.SMTPCuenta)
        Me.txtSMTPContrasena.Text = SoporteConfigSistema.ObtenerConfigSistemaItem(enDBConfigSistema.SMTPContrasena)
    End Sub

    ''' <summary>
    ''' Always adds the same four options in the same order (general, POP, TLS, normal). `indice`
    ''' keeps the return value of `AgregarItem` only for the option that matches the stored
    ''' `SMTPAuthMode`. General is the fallback for any stored mode other than `PopBeforeSmtp`,
    ''' `SMTPAuthTls` or `UseSmtpReplyCodes`. For example, a stored `SMTPAuthTls` captures `indice`
    ''' from the third `AgregarItem` call.
    ''' </summary>
    Private Sub InicializarAutentificacion()
        Dim indice As Integer = -1
        Dim objSMTPAuthMode As SMTPAuthMode = Nothing

        ' Asignada
        objSMTPAuthMode = SoporteConfigSistema.ObtenerConfigSistemaItem(enDBConfigSistema.SMTPAutentificacion)

        '' La llevamos
        Me.cboAutentificacion.BeginUpdate()
        ' Clearing inside `BeginUpdate`/`EndUpdate` rebuilds the list from scratch each time this
        ' runs.
        Me.cboAutentificacion.Clear()
        '' GENERAL
        If objSMTPAuthMode <> SMTPAuthMode.PopBeforeSmtp And _
            objSMTPAuthMode <> SMTPAuthMode.SMTPAuthTls And _
            objSMTPAuthMode <> SMTPAuthMode.UseSmtpReplyCodes Then
            indice = Me.cboAutentificacion.AgregarItem(New SimpleItem(60600, _
                                                              MitaVo.SoporteDeIdiomas.TomarTexto(60600), _
                                                             enAutentificacion.AutentificacionGeneral))

        Else
            Me.cboAutentificacion.AgregarItem(New SimpleItem(60600, _
                                                              MitaVo.SoporteDeIdiomas.TomarTexto(60600), _
                                                             enAutentificacion.AutentificacionGeneral))
        End If

        '' POP
        If objSMTPAuthMode = SMTPAuthMode.PopBeforeSmtp Then
            indice = Me.cboAutentificacion.AgregarItem(New SimpleItem(60601, _
                                                    MitaVo.SoporteDeIdiomas.TomarTexto(60601), _
                                                   enAutentificacion.AutentificacionPop))
        Else
            Me.cboAutentificacion.AgregarItem(New SimpleItem(60601, _
                                                            MitaVo.SoporteDeIdiomas.TomarTexto(60601), _
                                                           enAutentificacion.AutentificacionPop))
        End If

        '' TLS
        If objSMTPAuthMode = SMTPAuthMode.SMTPAuthTls Then
            indice = Me.cboAutentificacion.AgregarItem(New SimpleItem(60602, _
                                                             MitaVo.SoporteDeIdiomas.TomarTexto(60602), _
                                                            enAutentificacion.AutentificacionTls))
        Else
            Me.cboAutentificacion.AgregarItem(New SimpleItem(60602, _
                                                                MitaVo.SoporteDeIdiomas.TomarTexto(60602), _
                                                               enAutentificacion.AutentificacionTls))
        End If

        '' Normal
        If objSMTPAuthMode = SMTPAuthMode.UseSmtpReplyCodes Then
            indice = Me.cboAutentificacion.AgregarItem(New SimpleItem(60603, _
                                                             MitaVo.SoporteDeIdiomas.TomarTexto(60603), _
                                                            enAutentificacion.AutentificacionNormal))
        Else
            Me.cboAutentificacion.AgregarItem(New SimpleItem(60603, _
                                        MitaVo.SoporteDeIdiomas.TomarTexto(60603), _
                                        enAutentificacion.AutentificacionNormal))
        End If
        Me.cboAutentificacion.EndUpdate()

        ' Llevamos seleccion
        If indice >= 0 Then
            Me.cboAutentificacion.SelectedIndex = indice
        End If
    End Sub

    Private Sub _cboTipoOnSelectedItemChanged(ByVal sender As MimeNix.GTComboBoxDropDownList, _
                                              ByVal item As RalvoNia.SimpleItem)
        ' Ignores changes that happen during construction; `InicializarControles` calls
        ' `LlevarAutentificacion` directly for the initial state.
        If Me.EsInitializado Then
            Me.LlevarAutentificacion()
        End If
    End Sub

    ''' <summary>
    ''' Enables the account and password fields for every mode except general authentication, and
    ''' also disables them when nothing is selected. When they are disabled, their texts are
    ''' emptied. The account title and the account validator's required flag follow the same value;
    ''' the password stays optional in every mode.
    ''' </summary>
    Private Sub LlevarAutentificacion()
        Dim habilitar As Boolean = False

        ' Controles que se habilitaran deshabilitaran
        If Not Me.cboAutentificacion.SelectedItem Is Nothing Then
            If Me.cboAutentificacion.SelectedItem.ItemID = enAutentificacion.AutentificacionGeneral Then
                habilitar = False
            Else
                habilitar = True
            End If
        Else
            habilitar = False
        End If

        ' Habilitamos / Deshabilitamos
        Me.txtSMTPCuenta.Enabled = habilitar
        Me.txtSMTPContrasena.Enabled = habilitar

        ' Vaciamos
        If Not habilitar Then
            ' Clearing here means switching to general authentication discards any typed
            ' credentials, even if the user switches back afterwards.
            Me.txtSMTPCuenta.Text = String.Empty
            Me.txtSMTPContrasena.Text = String.Empty
        End If

        ' Titulos requeridos
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtSMTPCuenta, MitaVo.SoporteDeIdiomas.TomarTexto(60402), habilitar)

        '' Validacion
        Me.CampoValidacionEsRequeridoLlevar(Me.txtSMTPCuenta, habilitar)
        ' Repaints the form so that the account title, redrawn by the background painter with its
        ' new required state, becomes visible.
        Me.Invalidate()
    End Sub

#End Region

#Region " Opciones "

    Protected Overrides Sub OpcionSelected(ByVal iNroDeOpcion As Integer)
        Dim NroDeOpcion As Integer = iNroDeOpcion
    End Sub

#End Region

#Region " Validar "

    ''' <summary>
    ''' In view-only mode validation always succeeds. Otherwise the first-level field checks run,
    ''' and the port range check runs regardless of their result, so a port error can appear
    ''' alongside the others.
    ''' </summary>
    Protected Overrides Function Validar() As Boolean
        Dim esValido As Boolean = True
        ' Starting at -1 means a non-numeric port text falls into the out-of-range branch below.
        Dim puerto As Integer = -1

        ' Validacion de controles - 1er nivel
        If Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.VerSoloLectura Then
            Return True
        Else
            esValido = Me.CampoValidacionValidarPrimerNivel()
        End If

        ' Validamos: Puerto
        If IsNumeric(Me.txtSMTPPuerto.Text.Trim()) Then
            puerto = CInt(Me.txtSMTPPuerto.Text.Trim())
        End If
        ' The port must be between 1 and 65535. For example, "abc" stays -1 and fails, "0" and
        ' "65536" fail, and "587" passes. The error message includes the trimmed text the user
        ' entered.
        If puerto <= 0 Or puerto > 65535 Then
            Me.CampoValidacionSetError(Me.txtSMTPPuerto, MitaVo.SoporteDeIdiomas.TomarTextoConArgs(61600, Me.txtSMTPPuerto.Text.Trim()))
            esValido = False
        End If

        ' Retornamos
        Return esValido
    End Function

#End Region

#Region " Aceptar - Editar - Adicionar "

    ''' <summary>
    ''' Accepting the form always means editing existing values; the result of `Editar` is passed
    ''' straight back.
    ''' </summary>
    Protected Overrides Function Aceptar() As Boolean
        Dim resultado As Boolean = True

        ' Editar
        resultado = Me.Editar()

        ' Retorno
        Return resultado
    End Function

    ''' <summary>
    ''' Writes each field that passed validation as a configuration item within one `ReadCommitted`
    ''' transaction, storing trimmed text and, for the combo, the selected item's ID as a string.
    ''' Any exception rolls back every write, shows the innermost exception message in a modal error
    ''' box, and returns `False`. The transaction is disposed in every case.
    ''' </summary>
    Private Function Editar() As Boolean
        Dim resultado As Boolean = False
        Dim errorUltimoInerException As String = String.Empty
        Dim trans As Transaction = Nothing

        ' Transaccion
        trans = New Transaction(Data.IsolationLevel.ReadCommitted, "EditarPreferenciasDelSistema")

        ' Proteccion
        Try
            ' SMTP Server
            If Me.CampoValidacionPassedValidacion(Me.txtSMTPServer) Then
                SoporteConfigSistema.EditarConfigSistemaItem(enDBConfigSistema.SMTPServer, Me.txtSMTPServer.Text.Trim(), trans)
            End If

            ' SMTP Puerto
            If Me.CampoValidacionPassedValidacion(Me.txtSMTPPuerto) Then
                SoporteConfigSistema.EditarConfigSistemaItem(enDBConfigSistema.SMTPPuerto, Me.txtSMTPPuerto.Text.Trim(), trans)
            End If

            ' SMTP Autentificacion
            If Me.CampoValidacionPassedValidacion(Me.cboAutentificacion) Then
                ' `SelectedItem` is dereferenced here, so this write depends on the combo
                ' validator having passed only when an item is selected.
                SoporteConfigSistema.EditarConfigSistemaItem(enDBConfigSistema.SMTPAutentificacion, Me.cboAutentificacion.SelectedItem.ItemID.ToString(), trans)
            End If

            ' SMTP Cuenta
            If Me.CampoValidacionPassedValidacion(Me.txtSMTPCuenta) Then
                SoporteConfigSistema.EditarConfigSistemaItem(enDBConfigSistema.SMTPCuenta, Me.txtSMTPCuenta.Text.Trim(), trans)
            End If

            ' SMTP Contrasena
            If Me.CampoValidacionPassedValidacion(Me.txtSMTPContrasena) Then
                SoporteConfigSistema.EditarConfigSistemaItem(enDBConfigSistema.SMTPContrasena, Me.txtSMTPContrasena.Text.Trim(), trans)
            End If

            ' Commit
            trans.Commit()

            ' Asignamos el resultado a verdadero
            resultado = True
        Catch ex As Exception
            ' Rollback
            trans.Rollback()

            ' msg
            errorUltimoInerException = Environment.NewLine & Environment.NewLine & TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            ' The message places the innermost exception text after two line breaks, inserted into
            ' localized text 16007.
            AyudaPantalla.MostrarMensajeModal(Me, Header, MitaVo.SoporteDeIdiomas.TomarTextoConArgs(16007, errorUltimoInerException), frmMsgBox.enMsgBoxTipo.Error)

            ' Asignamos el resultado a falso
            resultado = False
        Finally
            ' Finalizamos la transaccion
            trans.Dispose()
        End Try

        ' Resultado
        Return resultado
    End Function

#End Region


End Class
