' Defines a fixed-size dialog that collects a code and contact details, checks them, and sends
' them on a worker thread to the licensing routines in Lccre and GTL.GTL. The constructor lays the
' screen out in a fixed order, and Validar adds format checks on top of the per-field rules.
' Aceptar calls ManejarAP, which packs the fields into one tab-separated string, starts ThreadAP
' and blocks on a modal wait screen until the thread closes it. ThreadAP stores its outcome in the
' BaseThread flags and messages and in CV and CL, and ManejarAP reads them only after the wait
' screen returns.
Imports DorraVik
Imports MimeNix
Imports QuameDor

Imports RalvoNia

Imports GTAccesoCapaDatosSoporte
Imports AlroVio
Imports MitaVo

''' <summary>
''' Only the InsertFromListado mode sets a header and image, and only non-Editar modes get field
''' validators, so other modes show a bare, unvalidated form.
''' </summary>
Public Class frmLCCP
    Inherits frmBase

    ''' <summary>
    ''' The order matters: InicializarPantalla creates PantallaBackgroundPaint, which positioning
    ''' and titles use, and fonts and heights are set before positioning because the form height is
    ''' taken from txtDireccion.Height.
    ''' </summary>
    Public Sub New(ByVal modoPantalla As IBackgroundSkinBase.enModoPantalla)
        Me.InitializeComponent()
        Me.ModoPantalla = modoPantalla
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
    ''' The form cannot be resized but can be closed; a new standard skin object is created on every
    ''' construction.
    ''' </summary>
    Private Sub InicializarPantalla()
        Me.PermiteCambiarTamano = False
        Me.PermiteCerrar = True
        Me.PantallaBackgroundPaint = New BackgroundSkinPantellaStandard
        ' Any mode other than InsertFromListado keeps whatever Header and HeaderImage the base
        ' form has.
        Select Case Me.ModoPantalla
            Case IBackgroundSkinBase.enModoPantalla.InsertFromListado
                Me.Header = SoporteDeIdiomas.TomarTexto(80201)
                Me.HeaderImage = My.Resources.Promocion_48x48
        End Select
    End Sub

    ''' <summary>
    ''' Gives every text box the shared content font, gives the single-line boxes the standard
    ''' height, and sizes the multiline address box from the text size.
    ''' </summary>
    Private Sub InicializarControlesPresentacionVisual()
        Dim fuenteOk As System.Drawing.Font = Nothing
        Dim campoTamanoAltura As Integer = -1
        Dim camposContenidoTextoTamano As Integer = -1, campoImageAltura As Integer = -1

        fuenteOk = SchemaFuente.FuenteCamposContenido
        campoTamanoAltura = SchemaFuente.CampoTamano
        camposContenidoTextoTamano = SchemaFuente.CamposContenidoTextoTamano
        campoImageAltura = SchemaFuente.CampoTamanoItem

        Me.txtCP.Font = fuenteOk
        Me.txtNombre.Font = fuenteOk
        Me.txtApellidos.Font = fuenteOk
        Me.txtEmail.Font = fuenteOk
        Me.txtEmpresa.Font = fuenteOk
        Me.txtTelefono.Font = fuenteOk
        Me.txtFax.Font = fuenteOk
        Me.txtCodigoPostal.Font = fuenteOk
        Me.txtPoblacion.Font = fuenteOk
        Me.txtProvincia.Font = fuenteOk
        Me.txtPais.Font = fuenteOk
        Me.txtDireccion.Font = fuenteOk

        Me.txtCP.Height = campoTamanoAltura
        Me.txtNombre.Height = campoTamanoAltura
        Me.txtApellidos.Height = campoTamanoAltura
        Me.txtEmail.Height = campoTamanoAltura
        Me.txtEmpresa.Height = campoTamanoAltura
        Me.txtTelefono.Height = campoTamanoAltura
        Me.txtFax.Height = campoTamanoAltura
        Me.txtCodigoPostal.Height = campoTamanoAltura
        Me.txtPoblacion.Height = campoTamanoAltura
        Me.txtProvincia.Height = campoTamanoAltura
        Me.txtPais.Height = campoTamanoAltura

        ' Text sizes above 12 get three lines' worth of height and smaller ones four, so size 12
        ' gives 8 + 48 = 56 while size 13 gives 8 + 39 = 47.
        If camposContenidoTextoTamano > 12 Then
            Me.txtDireccion.Height = 8 + camposContenidoTextoTamano * 3
        Else
            Me.txtDireccion.Height = 8 + camposContenidoTextoTamano * 4
        End If

    End Sub

    ''' <summary>
    ''' Lays the fields out in six rows on a grid built from a 175-pixel column, with each row one
    ''' CampoIncrementoVerticalConCabecera below the previous and every row starting at twice the
    ''' screen border.
    ''' </summary>
    Private Sub InicializarControlesPosicion()
        Dim lineaTop As Integer = -1
        Dim borde As Integer = -1, controllIncrHorz As Integer = -1, campoIncrementoVertical As Integer = -1
        Dim ContorlHeight As Integer = -1, campoWidth As Integer = -1
        Dim controlEnabled As Boolean = False

        campoWidth = 175

        ' The first row starts below the header line, one border and one title-font height, which
        ' leaves room for the caption that InicializarCamposTitulos draws above each field.
        lineaTop = Me.PantallaBackgroundPaint.CabeceraLineaTope + SchemaFuente.PantallaBorde + _
                   SchemaFuente.CamposTitulosFuenteTamano


        borde = SchemaFuente.PantallaBorde

        controllIncrHorz = SchemaFuente.PantallaControlesIncrHorz
        campoIncrementoVertical = SchemaFuente.CampoIncrementoVerticalConCabecera
        ContorlHeight = SchemaFuente.BotoneHeight
        controlEnabled = True

        With Me.txtCP
            .Top = lineaTop
            .Left = borde * 2
            ' txtCP spans three columns plus the two gaps between them, the same span as the
            ' three-field rows, and txtDireccion copies this width.
            .Width = campoWidth * 3 + controllIncrHorz * 2
            .Enabled = controlEnabled
        End With

        With Me.txtNombre
            .Top = lineaTop + campoIncrementoVertical
            .Left = borde * 2
            ' The two-field rows use 1.55 columns each: 175 * 1.55 = 271.25, which Convert.ToInt32
            ' rounds to 271.
            .Width = Convert.ToInt32(campoWidth * 1.55)
            .Enabled = controlEnabled
        End With

        With Me.txtApellidos
            .Top = lineaTop + campoIncrementoVertical
            .Left = Me.txtNombre.Left + Me.txtNombre.Width + controllIncrHorz
            .Width = Me.txtNombre.Width
            .Enabled = controlEnabled
        End With

        With Me.txtEmail
            .Top = lineaTop + campoIncrementoVertical * 2
            .Left = borde * 2
            .Width = Me.txtNombre.Width
            .Enabled = controlEnabled
        End With

        With Me.txtEmpresa
            .Top = lineaTop + campoIncrementoVertical * 2
            .Left = Me.txtEmail.Left + Me.txtEmail.Width + controllIncrHorz
            .Width = Me.txtEmail.Width
            .Enabled = controlEnabled
        End With

        With Me.txtTelefono
            .Top = lineaTop + campoIncrementoVertical * 3
            .Left = borde * 2
            .Width = campoWidth
            .Enabled = controlEnabled
        End With

        With Me.txtFax
            .Top = lineaTop + campoIncrementoVertical * 3
            .Left = Me.txtTelefono.Left + Me.txtTelefono.Width + controllIncrHorz
            .Width = campoWidth
            .Enabled = controlEnabled
        End With

        With Me.txtCodigoPostal
            .Top = lineaTop + campoIncrementoVertical * 3
            .Left = Me.txtFax.Left + Me.txtFax.Width + controllIncrHorz
            .Width = campoWidth
            .Enabled = controlEnabled
        End With

        With Me.txtPoblacion
            .Top = lineaTop + campoIncrementoVertical * 4
            .Left = borde * 2
            .Width = campoWidth
            .Enabled = controlEnabled
        End With

        With Me.txtProvincia
            .Top = lineaTop + campoIncrementoVertical * 4
            .Left = Me.txtPoblacion.Left + Me.txtPoblacion.Width + controllIncrHorz
            .Width = campoWidth
            .Enabled = controlEnabled
        End With

        With Me.txtPais
            .Top = lineaTop + campoIncrementoVertical * 4
            .Left = Me.txtProvincia.Left + Me.txtProvincia.Width + controllIncrHorz
            .Width = campoWidth
            .Enabled = controlEnabled
        End With

        With Me.txtDireccion
            .Top = lineaTop + campoIncrementoVertical * 5
            .Left = borde * 2
            .Width = Me.txtCP.Width
            .Enabled = controlEnabled
        End With

        ' The width is the three-column span plus two borders on each side, so the right margin
        ' matches the 2 * borde left margin.
        Me.Width = (borde * 4 + campoWidth * 3 + controllIncrHorz * 2)
        ' The height ends at the address box's bottom, plus room for one button and three borders,
        ' so it depends on the height set in InicializarControlesPresentacionVisual.
        Me.Height = (Me.txtDireccion.Top + Me.txtDireccion.Height + ContorlHeight + borde * 3)
    End Sub

    ''' <summary>
    ''' Attaches a localized caption to each field through the skin; the Boolean given per field
    ''' matches the one given to that field's validator in InicializarValidacion.
    ''' </summary>
    Private Sub InicializarCamposTitulos()
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtCP, SoporteDeIdiomas.TomarTexto(80400), True)
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtNombre, SoporteDeIdiomas.TomarTexto(12015), True)
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtApellidos, SoporteDeIdiomas.TomarTexto(80401), True)
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtEmail, SoporteDeIdiomas.TomarTexto(12034), True)
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtEmpresa, SoporteDeIdiomas.TomarTexto(12007), True)
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtTelefono, SoporteDeIdiomas.TomarTexto(80402), False)
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtFax, SoporteDeIdiomas.TomarTexto(80403), False)
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtCodigoPostal, SoporteDeIdiomas.TomarTexto(80404), True)
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtPoblacion, SoporteDeIdiomas.TomarTexto(80405), True)
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtProvincia, SoporteDeIdiomas.TomarTexto(80406), True)
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtPais, SoporteDeIdiomas.TomarTexto(80407), True)
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtDireccion, SoporteDeIdiomas.TomarTexto(80408), False)
    End Sub

    ''' <summary>
    ''' Each field gets a NoNulo validator with the same text id as its caption; the address uses
    ''' the multiline variant with the larger limit of 249.
    ''' </summary>
    Private Sub InicializarValidacion()
        If Me.ModoPantalla <> IBackgroundSkinBase.enModoPantalla.Editar Then
            ' The code field is registered with 32, while Validar separately requires its trimmed
            ' text to be exactly 32 characters long.
            Me.CampoValidacionAgregar(New CampoValidacionTextBox(Me, Me.errProveedor, CampoValidacionBase.enValidacionTipo.NoNulo, Me.txtCP, 80400, True, 32), True)
            Me.CampoValidacionAgregar(New CampoValidacionTextBox(Me, Me.errProveedor, CampoValidacionBase.enValidacionTipo.NoNulo, Me.txtNombre, 12015, True, 49), True)
            Me.CampoValidacionAgregar(New CampoValidacionTextBox(Me, Me.errProveedor, CampoValidacionBase.enValidacionTipo.NoNulo, Me.txtApellidos, 80401, True, 49), True)
            Me.CampoValidacionAgregar(New CampoValidacionTextBox(Me, Me.errProveedor, CampoValidacionBase.enValidacionTipo.NoNulo, Me.txtEmail, 12034, True, 49), True)
            Me.CampoValidacionAgregar(New CampoValidacionTextBox(Me, Me.errProveedor, CampoValidacionBase.enValidacionTipo.NoNulo, Me.txtEmpresa, 12007, True, 49), True)
            Me.CampoValidacionAgregar(New CampoValidacionTextBox(Me, Me.errProveedor, CampoValidacionBase.enValidacionTipo.NoNulo, Me.txtTelefono, 80402, False, 49), True)
            Me.CampoValidacionAgregar(New CampoValidacionTextBox(Me, Me.errProveedor, CampoValidacionBase.enValidacionTipo.NoNulo, Me.txtFax, 80403, False, 49), True)
            Me.CampoValidacionAgregar(New CampoValidacionTextBox(Me, Me.errProveedor, CampoValidacionBase.enValidacionTipo.NoNulo, Me.txtCodigoPostal, 80404, True, 14), True)
            Me.CampoValidacionAgregar(New CampoValidacionTextBox(Me, Me.errProveedor, CampoValidacionBase.enValidacionTipo.NoNulo, Me.txtPoblacion, 80405, True, 49), True)
            Me.CampoValidacionAgregar(New CampoValidacionTextBox(Me, Me.errProveedor, CampoValidacionBase.enValidacionTipo.NoNulo, Me.txtProvincia, 80406, True, 49), True)
            Me.CampoValidacionAgregar(New CampoValidacionTextBox(Me, Me.errProveedor, CampoValidacionBase.enValidacionTipo.NoNulo, Me.txtPais, 80407, True, 49), True)
            Me.CampoValidacionAgregar(New CampoValidacionTextBoxMultiline(Me, Me.errProveedor, CampoValidacionBase.enValidacionTipo.NoNulo, Me.txtDireccion, 80408, False, 249), True)
        End If
    End Sub

    Private Sub InicializarEventosDePantalla()
    End Sub

    Private Sub InicializarControles()
        Me.InicializarVarias()
    End Sub


    Private Sub InicializarVarias()
    End Sub


#Region "Validación"

    ''' <summary>
    ''' Runs the registered first-level rules, then adds email and code checks only for fields that
    ''' passed those rules, so a field never receives a second error on top of a first-level one.
    ''' </summary>
    Protected Overrides Function Validar() As Boolean
        Dim tmpValido As Boolean = True
        Dim strMsjError As String = String.Empty

        ' The result is kept but not returned early, so the later checks still run and mark their
        ' own fields when other fields fail.
        tmpValido = Me.CampoValidacionValidarPrimerNivel()

        ' SoporteEmail fills strMsjError with the reason, which is shown on the field as its
        ' error.
        If Me.CampoValidacionPassedValidacion(Me.txtEmail) Then
            If SoporteEmail.ValidarEmailAddress(Me.txtEmail.Text.Trim, strMsjError) = False Then
                Me.CampoValidacionSetError(Me.txtEmail, strMsjError)
                tmpValido = False
            End If
        End If

        If Me.CampoValidacionPassedValidacion(Me.txtCP) Then
            ' The length test runs before the hex test so that a wrong-length value never reaches
            ' VerificarHexValido; both failures show the same text, 81625.
            If Me.txtCP.Text.Trim.Length <> 32 Then
                Me.CampoValidacionSetError(Me.txtCP, SoporteDeIdiomas.TomarTexto(81625))
                tmpValido = False
            ElseIf Lccre.VerificarHexValido(Me.txtCP.Text.Trim) = False Then
                Me.CampoValidacionSetError(Me.txtCP, SoporteDeIdiomas.TomarTexto(81625))
                tmpValido = False
            End If
        End If

        Return tmpValido
    End Function

    ''' <summary>
    ''' The base form calls this on accept; the result is whatever ManejarAP returns, including its
    ''' own error paths.
    ''' </summary>
    Protected Overrides Function Aceptar() As Boolean
        Dim tmpAceptado As Boolean = True

        tmpAceptado = Me.ManejarAP
        Return tmpAceptado
    End Function

#End Region

#Region "Componer Mensaje"
    ''' <summary>
    ''' Creates the wait screen, starts the worker, and blocks on the wait screen; after it closes,
    ''' a success is saved to system info and a failure is shown as text 81604 with the worker's
    ''' message.
    ''' </summary>
    Private Function ManejarAP() As Boolean
        Dim exitoso As Boolean = False
        Dim strData As String = String.Empty
        Dim frmEspera As frmEspera = Nothing
        Dim objThread As ThreadAP = Nothing
        Dim msjError As String = String.Empty
        Dim objTr As System.Threading.Thread = Nothing

        Try
            ' The wait screen is created before the worker so that the worker can be handed it and
            ' close it when it finishes.
            frmEspera = AyudaPantalla.CrearMensajeEspera(Me, SoporteDeIdiomas.TomarTexto(80006))

            ' The order of the eleven tab-separated fields differs from the screen order: name,
            ' surnames, company, email, address, phone, fax, town, postal code, province, country.
            strData = Me.txtNombre.Text.Trim + ControlChars.Tab + Me.txtApellidos.Text.Trim + ControlChars.Tab + Me.txtEmpresa.Text.Trim + _
                      ControlChars.Tab + Me.txtEmail.Text.Trim + ControlChars.Tab + Me.txtDireccion.Text.Trim + ControlChars.Tab + _
                      Me.txtTelefono.Text.Trim + ControlChars.Tab + Me.txtFax.Text.Trim + ControlChars.Tab + Me.txtPoblacion.Text.Trim + ControlChars.Tab + _
                      Me.txtCodigoPostal.Text.Trim + ControlChars.Tab + Me.txtProvincia.Text.Trim + ControlChars.Tab + Me.txtPais.Text.Trim

            ' The code is trimmed and uppercased before sending; Validar checked it before
            ' uppercasing.
            objThread = New ThreadAP(frmEspera, Me.txtEmail.Text.Trim, strData, Me.txtCP.Text.Trim.ToUpper, SistemaPreferencias.FX)
            objTr = New System.Threading.Thread(AddressOf objThread.IniciarThread)
            objTr.Start()

            ' ShowDialog blocks this thread until the worker calls MataMe, so the result
            ' properties are read only after the worker has finished.
            frmEspera.ShowDialog(Me)

            ' On success, CV, CL and the email are written to system info and the mode is switched
            ' to TipoAAdaptPlus before the result message is shown.
            If objThread.BaseThreadExitoso Then
                SoporteInfoSistema.EditarInfoSistema(enDBInfoSistema.CodigoValidacion, objThread.CV)
                SoporteInfoSistema.EditarInfoSistema(enDBInfoSistema.CodigoLlaveLegitimaResultado, objThread.CL)
                SoporteInfoSistema.EditarInfoSistema(enDBInfoSistema.EmailAddress, Me.txtEmail.Text.Trim)
                SistemaPreferencias.ModoL = enModoL.TipoAAdaptPlus

                AyudaPantalla.MostrarMensajeModal(Me, Me.Header, objThread.MsjResultado, frmMsgBox.enMsgBoxTipo.Information, frmMsgBox.enMsgBoxBotones.OK, "", "", "")

                exitoso = True
            Else
                ' The worker's message is placed after two line breaks as the argument of text
                ' 81604, the same format the exception path uses.
                msjError = ControlChars.NewLine + ControlChars.NewLine + objThread.MsjError
                AyudaPantalla.MostrarMensajeModal(Me, Me.Header, SoporteDeIdiomas.TomarTextoConArgs(81604, msjError), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, "", "", "")
                exitoso = False
            End If
        Catch exp As Exception
            ' Exceptions in this thread, such as a failure creating the wait screen or the thread,
            ' are reported with the innermost exception's message.
            msjError = ControlChars.NewLine + ControlChars.NewLine + TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(exp)
            AyudaPantalla.MostrarMensajeModal(Me, Me.Header, SoporteDeIdiomas.TomarTextoConArgs(81604, msjError), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, "", "", "")
            exitoso = False
        Finally
            objTr = Nothing
            objThread = Nothing

            ' Disposal is wrapped in its own empty Try so that an error there cannot replace the
            ' value returned.
            If frmEspera Is Nothing = False Then
                Try
                    frmEspera.Dispose()
                    frmEspera = Nothing
                Catch
                End Try
            End If
        End Try

        Return exitoso
    End Function

    ''' <summary>
    ''' Worker that holds the inputs given by ManejarAP, calls Lccre and GTL.GTL, and leaves its
    ''' outcome in BaseThreadExitoso, MsjResultado or MsjError, and CV and CL.
    ''' </summary>
    Private Class ThreadAP
        Inherits BaseThread

        Private _frmEspera As frmEspera = Nothing
        Private _strEM As String = String.Empty
        Private _strCD As String = String.Empty
        Private _strCP As String = String.Empty
        Private _strFX As String = String.Empty

        ''' <summary>
        ''' Filled only by EvaluarResultado, and each stays empty when its reply value was empty.
        ''' </summary>
        Private _strCV As String = String.Empty, _strCL As String = String.Empty

        Public Sub New(ByVal frmEspera As frmEspera, ByVal strEM As String, ByVal strCD As String, ByVal strCP As String, ByVal strFX As String)
            Me._frmEspera = frmEspera
            Me._strEM = strEM
            Me._strCD = strCD
            Me._strCP = strCP
            Me._strFX = strFX
        End Sub

        ''' <summary>
        ''' Runs in two stages: a failure in _B gives text 81605 and stops, and any exception while
        ''' building the request or calling _A gives text 81613.
        ''' </summary>
        Private Sub ManejarAL()
            Dim objLCCH As GTL.GTL, strTA As String = String.Empty, strDT As String = String.Empty, strCP As String = String.Empty
            Dim strCL As String = String.Empty, strCV As String = String.Empty, strCT As String = String.Empty, strRN As String = String.Empty
            Dim strFX As String = String.Empty

            objLCCH = New GTL.GTL

            Try
                ' _B runs first and on its own, so its failure is reported apart from failures of
                ' the request itself.
                objLCCH._B()
            Catch exp As Exception
                Me.BaseThreadExitoso = False
                Me.MsjError = SoporteDeIdiomas.TomarTextoConArgs(81605, TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(exp))
                Exit Sub
            End Try

            Try
                ' Each value sent goes through Lccre.EcrDE, which writes its output into the
                ' second argument.
                Lccre.EcrDE("1", strTA)
                Lccre.EcrDE(Me._strCD, strDT)
                ' EcrCA combines the LCCP type, email, code and FX value into strFX, which is then
                ' passed through EcrDE into strCP as the third input to _A.
                Lccre.EcrCA(Lccre.enTA.LCCP, Me._strEM, Me._strCP, Me._strFX, strFX)
                Lccre.EcrDE(strFX, strCP)

                ' The first three arguments are the inputs; the last four are the variables whose
                ' contents are then given to EvaluarResultado.
                objLCCH._A(strTA, strDT, strCP, strCV, strCL, strCT, strRN)

                ' Arguments go by position, so the caller's strCL becomes the parameter
                ' strResultado and strRN becomes the parameter strCL.
                Me.EvaluarResultado(strCV, strCL, strCT, strRN)
            Catch exp As Exception
                Me.BaseThreadExitoso = False
                Me.MsjError = SoporteDeIdiomas.TomarTextoConArgs(81613, TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(exp))
            End Try
        End Sub

        ''' <summary>
        ''' Passes each non-empty reply through Lccre.DcrDE, turns the result into a number and maps
        ''' it to success or failure and a message text.
        ''' </summary>
        Private Sub EvaluarResultado(ByVal strCV As String, ByVal strResultado As String, ByVal strCT As String, ByVal strCL As String)
            Dim resultado As Integer = -1

            Try
                ' CV is stored after a single DcrDE pass.
                If strCV.Length > 0 Then
                    Lccre.DcrDE(strCV, Me._strCV)
                End If

                ' This value goes through DcrDE twice, first in place and then into _strCL, which
                ' is shown in the success messages and returned by CL.
                If strCL.Length > 0 Then
                    Lccre.DcrDE(strCL, strCL)
                    Lccre.DcrDE(strCL, Me._strCL)
                End If

                ' An empty result becomes 0, which falls into the failure group below; a
                ' non-numeric value makes Convert.ToInt32 throw, which ends in text 81612.
                If strResultado.Length > 0 Then
                    Lccre.DcrDE(strResultado, strResultado)
                    resultado = Convert.ToInt32(strResultado)
                Else
                    resultado = 0
                End If

                If strCT.Length > 0 Then
                    Lccre.DcrDE(strCT, strCT)
                End If


                ' For example, a reply that gives "1002" after DcrDE sets success with text 81626
                ' and the CL value, while "9005" sets failure with text 81609.
                Select Case resultado
                    Case 1000, 1002
                        Me.BaseThreadExitoso = True
                        Me.MsjResultado = SoporteDeIdiomas.TomarTextoConArgs(81626, Me._strCL)
                    Case 1001, 1003
                        Me.BaseThreadExitoso = True
                        Me.MsjResultado = SoporteDeIdiomas.TomarTextoConArgs(81627, Me._strCL)
                    ' These codes include strCT in text 81610 even when it is empty, unlike Case
                    ' Else, which switches to 81611 then.
                    Case 0, 9000, 9001, 9002
                        Me.BaseThreadExitoso = False
                        Me.MsjError = SoporteDeIdiomas.TomarTextoConArgs(81610, strCT)
                    Case 9003, 9004
                        Me.BaseThreadExitoso = False
                        Me.MsjError = SoporteDeIdiomas.TomarTexto(81608)
                    Case 9005
                        Me.BaseThreadExitoso = False
                        Me.MsjError = SoporteDeIdiomas.TomarTexto(81609)
                    ' These codes reuse text 81625, the same text Validar shows for a badly formed
                    ' code.
                    Case 9006, 9007
                        Me.BaseThreadExitoso = False
                        Me.MsjError = SoporteDeIdiomas.TomarTexto(81625)
                    ' Codes not listed are failures; the reply's strCT text is shown when present.
                    Case Else
                        Me.BaseThreadExitoso = False
                        If strCT.Length > 0 Then
                            Me.MsjError = SoporteDeIdiomas.TomarTextoConArgs(81610, strCT)
                        Else
                            Me.MsjError = SoporteDeIdiomas.TomarTexto(81611)
                        End If
                End Select
            Catch exp As Exception
                Me.BaseThreadExitoso = False
                Me.MsjError = SoporteDeIdiomas.TomarTextoConArgs(81612, exp.Message)
            End Try
        End Sub

        ''' <summary>
        ''' Read by ManejarAP only when BaseThreadExitoso is True; it holds the first reply value
        ''' after one DcrDE pass.
        ''' </summary>
        Public ReadOnly Property CV() As String
            Get
                Return Me._strCV
            End Get
        End Property

        Public ReadOnly Property CL() As String
            Get
                Return Me._strCL
            End Get
        End Property

        ''' <summary>
        ''' Entrada del hilo: registra el producto en el servicio de licencias, deja el resultado en
        ''' BaseThread y cierra la pantalla de espera.
        ''' </summary>
        Public Overrides Sub IniciarThread()
            MyBase.BaseThreadCorriendo = True
            Me.ManejarAL()
            MyBase.BaseThreadCorriendo = False

            ' La pantalla de espera se cierra en su propio hilo. Si aun no se ha mostrado, MataMe
            ' solo deja la marca de cierre y la pantalla se cierra al mostrarse.
            _frmEspera.MataMe(Me, EventArgs.Empty)
        End Sub
    End Class

#End Region

End Class
