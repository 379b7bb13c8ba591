' A dialog lets the user pick a new initial period date for a company and, on acceptance,
' repositions the company's periods on a worker thread. The constructor seeds the date from the
' entity it is given, then runs the setup steps in order: screen skin and header, fonts, layout,
' the date control's value, its title and its validator. Aceptar works out which parts of the
' company's possible date range fall outside the new first and last periods and asks the user to
' confirm. It then starts the nested worker class and shows a modal waiting screen, which the
' worker closes when it finishes. The worker's success flag decides whether FechaPeriodoInicial
' takes the new date and whether a change log is written.
Imports CysaTo.EntityClasses
Imports CysaTo

''' <summary>
''' Clase que se encarga de obtener un perid
''' </summary>
Public Class frmPeriodosReposicionar
    Inherits frmBase

    ''' <summary>
    ''' Starts as the company's stored initial date. It is replaced by the chosen date only after
    ''' the worker reports success, so callers reading FechaPeriodoInicial after a cancel or a
    ''' failure still get the old value.
    ''' </summary>
    Dim _dtFechaPeriodoInicial As Date = Nothing
    ''' <summary>
    ''' Entity supplied by the caller, read for its initial date and for Idempresa in the change
    ''' log. The worker instead gets its company id from the selected company in
    ''' AlroVio.SistemaPreferencias.
    ''' </summary>
    Dim _empresa As EmpresaEntity = Nothing

    Sub New(ByVal empresa As EmpresaEntity)
        ' Llamada necesaria por el diseñador.
        InitializeComponent()

        'Inicializar las variables
        _empresa = empresa
        ' Must be set before InicializarControles, because InicializarInicalPeriodo loads this
        ' field into the date control.
        _dtFechaPeriodoInicial = _empresa.FechaPeriodoInicialEmpresa

        'Inicializar el formulario
        InicializarPantalla()
        InicializarControlesPresentacionVisual()
        ' Depends on PantallaBackgroundPaint, which InicializarPantalla creates, so it has to run
        ' after that step.
        InicializarControlesPosicion()
        InicializarEventosDePantalla()
        InicializarControles()
        InicializarCamposTitulos()
        ' Runs after InicializarPantalla has set ModoPantalla, because the mode decides whether
        ' the date validator is registered.
        InicializarValidacion()
        EsInitializado = True
    End Sub

    Private Sub InicializarPantalla()
        PermiteCambiarTamano = False
        PermiteCerrar = True
        ' The skin object is used again for the header line position in the layout and for drawing
        ' the field title.
        PantallaBackgroundPaint = New DorraVik.BackgroundSkinPantellaStandard

        ' The header text is also used as the title of every message box that Aceptar shows.
        Me.Header = MitaVo.SoporteDeIdiomas.TomarTexto(54200)
        Me.HeaderImage = My.Resources.PeriodoReposicionar_48x48
        ' Configuracion is not Vista, so the validator is registered and Validar performs real
        ' checks.
        Me.ModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla.Configuracion
    End Sub

    ''' <summary>
    ''' Applies the shared schema font and fixed field height to the single date control.
    ''' </summary>
    Private Sub InicializarControlesPresentacionVisual()
        Dim camposFuente As Font = Nothing
        Dim campoTamano As Integer = -1
        Dim campoTamanoItem As Integer
        Dim textoTamano As Integer = -1
        campoTamanoItem = -1

        camposFuente = DorraVik.SchemaFuente.FuenteCamposContenido
        campoTamano = DorraVik.SchemaFuente.CampoTamano
        textoTamano = DorraVik.SchemaFuente.CamposContenidoTextoTamano
        campoTamanoItem = DorraVik.SchemaFuente.CampoTamanoItem

        'Seleccionamos las fuentes
        dtpInicalPeriodo.Font = camposFuente

        'Tamaño de los controles
        dtpInicalPeriodo.HeightFixed = campoTamano
    End Sub

    ''' <summary>
    ''' Sizes the form around one date control 300 wide. Two borders sit on the left, and the right
    ''' side gets the rest of the four-border allowance.
    ''' </summary>
    Private Sub InicializarControlesPosicion()
        Dim margenBorde, incrementoLat, incrementoVert, altoBotones As Integer
        Dim groupBoxAlto As Integer
        Dim alturaExtraPanelesTituloTop As Integer = -1
        margenBorde = -1
        incrementoLat = -1
        incrementoVert = -1
        altoBotones = -1
        groupBoxAlto = 300

        ' Places the control below the skin's header line plus a border and a title-font-sized
        ' gap, leaving room for the field title.
        alturaExtraPanelesTituloTop = PantallaBackgroundPaint.CabeceraLineaTope() + _
                                      DorraVik.SchemaFuente.PantallaBorde + _
                                      DorraVik.SchemaFuente.CamposTitulosFuenteTamano
        margenBorde = DorraVik.SchemaFuente.PantallaBorde
        incrementoLat = DorraVik.SchemaFuente.PantallaControlesIncrHorz
        incrementoVert = DorraVik.SchemaFuente.CampoIncrementoVerticalConCabecera
        altoBotones = DorraVik.SchemaFuente.BotoneHeight

        dtpInicalPeriodo.Top = alturaExtraPanelesTituloTop
        dtpInicalPeriodo.Left = margenBorde * 2
        dtpInicalPeriodo.Width = groupBoxAlto
        dtpInicalPeriodo.Enabled = True

        ' Only one column of controls, so the horizontal increment term is multiplied by zero.
        ' With a border of 10, for example, the width is 10*4 + 300 = 340.
        Me.Width = margenBorde * 4 + (groupBoxAlto * 1) + (incrementoLat * 0)
        ' The height is the control's bottom edge plus the button height plus three borders. With
        ' the control's top at 60, a height of 24, buttons of 30 and a border of 10, that gives 60
        ' + 24 + 30 + 30 = 144.
        Me.Height = (dtpInicalPeriodo.Top + dtpInicalPeriodo.Height) + altoBotones + (margenBorde * 3)
    End Sub
    Private Sub InicializarCamposTitulos()
        ' Uses text id 12044, the same id given to the validator, so the title and the validation
        ' errors name the field the same way.
        PantallaBackgroundPaint.LlevarTextoTitulo(dtpInicalPeriodo, MitaVo.SoporteDeIdiomas.TomarTexto(12044), False)
    End Sub
    Private Sub InicializarValidacion()
        ' In Vista mode nothing is registered, which matches Validar returning True early in that
        ' mode.
        If Me.ModoPantalla <> DorraVik.IBackgroundSkinBase.enModoPantalla.Vista Then
            'Creamos los elementos que tienen que ser validados
            CampoValidacionAgregar(New QuameDor.CampoValidacionComboBoxCalendario(Me, MyBase.errProveedor, dtpInicalPeriodo, 12044), True)
        End If
    End Sub
    ''' <summary>
    ''' Empty step kept in the constructor's initialization sequence.
    ''' </summary>
    Private Sub InicializarEventosDePantalla()
    End Sub
    ''' <summary>
    ''' Fills the controls with data; it needs _dtFechaPeriodoInicial to be set already.
    ''' </summary>
    Private Sub InicializarControles()
        InicializarVarias()
        InicializarInicalPeriodo()
    End Sub
    Private Sub InicializarVarias()
    End Sub
    Private Sub InicializarInicalPeriodo()
        ' Also passes the selected company's setting for whether Saturday counts as a non-working
        ' day.
        dtpInicalPeriodo.InitializeMesYDia(_dtFechaPeriodoInicial, AlroVio.SistemaPreferencias.EmpresaSeleccionada.ParametroSabadoEsDiaNoLaboral)
    End Sub

    ''' <summary>
    ''' Obtiene el campo
    ''' </summary>
    Public ReadOnly Property FechaPeriodoInicial() As Date
        Get
            ' Returns the constructor value until Aceptar completes successfully, and the new date
            ' after that.
            Return _dtFechaPeriodoInicial
        End Get
    End Property

    ''' <summary>
    ''' Vista mode always passes. Otherwise the result comes from the first-level check of the
    ''' registered field validators.
    ''' </summary>
    Protected Overrides Function Validar() As Boolean
        Dim resultado As Boolean = True

        'Controlar el tipo de llamada
        If Me.ModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla.Vista Then
            Return True
        End If

        'Validar
        resultado = CampoValidacionValidarPrimerNivel()

        Return resultado
    End Function

    ''' <summary>
    ''' Returns False if the user declines either prompt, if the worker reports failure or if an
    ''' exception occurs. Returns True only after the worker has finished and the new date has been
    ''' stored.
    ''' </summary>
    Protected Overrides Function Aceptar() As Boolean
        Dim resultado As Boolean = True
        Dim dtFechaNueva As Date = Nothing
        Dim dtFechaEmpresaPrimerPosiblePeriodoPrimerDia As Date = Nothing
        Dim dtFechaEmpresaUltimoPosiblePeriodoUltimoDia As Date = Nothing
        Dim dtFechaPrimerPeriodoPrimerDia As Date = Nothing
        Dim dtFechaUltimoPeriodoUltimoDia As Date = Nothing
        Dim empresaSeleccionada As AlroVio.EmpresaSeleccionada = Nothing
        Dim _frmEspera As frmEspera = Nothing
        Dim resultadoPantalla As enResultadoDePantalla = enResultadoDePantalla.Cancel
        Dim msjPrimerPeriodo As String = String.Empty
        Dim msjUltimoPeriodo As String = String.Empty
        Dim msjTodosLosPeriodos As String = String.Empty
        Dim msj As String = String.Empty
        _frmEspera = Nothing

        'Variables para la generacion de logs
        empresaSeleccionada = AlroVio.SistemaPreferencias.EmpresaSeleccionada
        ' The selected day is passed through CalendarioInfo.ObtenerPrimerDelDia. This value goes
        ' to the worker and, on success, becomes the new field value.
        dtFechaNueva = RalvoNia.CalendarioInfo.ObtenerPrimerDelDia(dtpInicalPeriodo.DiaSelecionado)
        dtFechaEmpresaPrimerPosiblePeriodoPrimerDia = empresaSeleccionada.FechaPrimerPeriodoPosiblePrimerDia
        dtFechaEmpresaUltimoPosiblePeriodoUltimoDia = empresaSeleccionada.FechaUltimoPeriodoPosibleUltimoDia
        ' The first period's first day is derived from the historic periods and the last period's
        ' last day from the periods under study, both around the new date.
        dtFechaPrimerPeriodoPrimerDia = RalvoNia.PeriodoInfo.ObtenerPeriodoPrimerPrimerDia(dtFechaNueva, empresaSeleccionada.Empresa.PeriodosHistoricosEmpresa)
        dtFechaUltimoPeriodoUltimoDia = RalvoNia.PeriodoInfo.ObtenerPeriodoUltimoUltimoDia(dtFechaNueva, empresaSeleccionada.Empresa.PeriodosEnEstudioEmpresa, Nothing)

        ' If the new first period starts later than the earliest possible day, the uncovered range
        ' runs from that earliest day to the day before the new start. For a start 30 days after
        ' the earliest day, that range is 30 days long.
        If dtFechaPrimerPeriodoPrimerDia > dtFechaEmpresaPrimerPosiblePeriodoPrimerDia Then
            msjPrimerPeriodo = "(" & _
                               RalvoNia.CalendarioInfo.ObtenerFechaCorto(dtFechaEmpresaPrimerPosiblePeriodoPrimerDia) & _
                               " - " & _
                               RalvoNia.CalendarioInfo.ObtenerFechaCorto(dtFechaPrimerPeriodoPrimerDia.AddDays(-1)) & _
                               ")"
        Else
            msjPrimerPeriodo = String.Empty
        End If
        ' Mirror case at the end: if the new last period ends before the latest possible day, the
        ' range runs from the day after that end up to the latest possible day.
        If dtFechaUltimoPeriodoUltimoDia < dtFechaEmpresaUltimoPosiblePeriodoUltimoDia Then
            msjUltimoPeriodo = "(" & _
                                RalvoNia.CalendarioInfo.ObtenerFechaCorto(dtFechaUltimoPeriodoUltimoDia.AddDays(1)) & _
                                " - " & _
                                RalvoNia.CalendarioInfo.ObtenerFechaCorto(dtFechaEmpresaUltimoPosiblePeriodoUltimoDia) & _
                                ")"
        Else
            msjUltimoPeriodo = String.Empty
        End If
        ' Chooses the question text: 55600 with both ranges, 55601 with only the leading range,
        ' 55602 with only the trailing range, and the plain 55603 when nothing is uncovered.
        If msjPrimerPeriodo.Length > 0 Or msjUltimoPeriodo.Length > 0 Then
            If msjPrimerPeriodo.Length > 0 And msjUltimoPeriodo.Length > 0 Then
                msjTodosLosPeriodos = MitaVo.SoporteDeIdiomas.TomarTextoConArgs(55600, msjPrimerPeriodo, msjUltimoPeriodo)
            ElseIf msjPrimerPeriodo.Length > 0 Then
                msjTodosLosPeriodos = MitaVo.SoporteDeIdiomas.TomarTextoConArgs(55601, msjPrimerPeriodo)
            Else
                msjTodosLosPeriodos = MitaVo.SoporteDeIdiomas.TomarTextoConArgs(55602, msjUltimoPeriodo)
            End If
        Else
            msjTodosLosPeriodos = MitaVo.SoporteDeIdiomas.TomarTexto(55603)
        End If
        resultadoPantalla = AyudaPantalla.MostrarMensajeModal(Me, Me.Header, msjTodosLosPeriodos, frmMsgBox.enMsgBoxTipo.Pregunta, frmMsgBox.enMsgBoxBotones.SiNo, "", "", "")
        ' Any answer other than Si returns focus to the date control and cancels the operation.
        If resultadoPantalla <> enResultadoDePantalla.Si Then
            dtpInicalPeriodo.Focus()
            resultado = False
        End If

        ' A second warning is shown only when the first question was accepted and at least one
        ' uncovered range exists.
        If resultado And (msjPrimerPeriodo.Length > 0 Or msjUltimoPeriodo.Length > 0) Then
            msjTodosLosPeriodos = MitaVo.SoporteDeIdiomas.TomarTexto(16000)
            resultadoPantalla = AyudaPantalla.MostrarMensajeModal(Me, Me.Header, msjTodosLosPeriodos, frmMsgBox.enMsgBoxTipo.Advertencia, frmMsgBox.enMsgBoxBotones.SiNo, "", "", "")
            If resultadoPantalla <> enResultadoDePantalla.Si Then
                dtpInicalPeriodo.Focus()
                resultado = False
            End If
        End If

        'Procesar la pantalla
        If resultado Then
            Dim oThreadReposicionarEmpresaPeriodInicial As ThreadReposicionarEmpresaPeriodInicial = Nothing
            Dim objReposicionarEmpresaPeriodInicialThread As Threading.Thread = Nothing

            Try
                'Crear y mostrar la pantalla de espera
                _frmEspera = AyudaPantalla.CrearMensajeEspera(Me, MitaVo.SoporteDeIdiomas.TomarTexto(54001))

                'Creamos la entidad Thread
                oThreadReposicionarEmpresaPeriodInicial = New ThreadReposicionarEmpresaPeriodInicial(_frmEspera, _
                                                                                      empresaSeleccionada.Empresa.Idempresa, _
                                                                                      AlroVio.SistemaPreferencias.UsuarioConectado.Usuario.Idusuario, _
                                                                                      dtFechaNueva, _
                                                                                      dtFechaPrimerPeriodoPrimerDia, _
                                                                                      dtFechaUltimoPeriodoUltimoDia, _
                                                                                      empresaSeleccionada.ParametroLogsMantenerLogParaItemEliminados, _
                                                                                      empresaSeleccionada.ParametroLogsDeApuntes, _
                                                                                      empresaSeleccionada.ParametroLogsDePlanificacion, _
                                                                                      empresaSeleccionada.ParametroLogsDeDiasNoLaborables)
                ' The worker runs IniciarThread on its own thread. The ShowDialog that follows
                ' blocks here until the worker closes the waiting screen, and only then is
                ' BaseThreadExitoso read.
                objReposicionarEmpresaPeriodInicialThread = New Threading.Thread(AddressOf oThreadReposicionarEmpresaPeriodInicial.IniciarThread)

                'Generamos el thread
                objReposicionarEmpresaPeriodInicialThread.Start()

                'Abrimos la pantalla de modo modal y bloqueamos recursos
                _frmEspera.ShowDialog(Me)

                'Comprobamos si hubo un error en el proceso
                If Not oThreadReposicionarEmpresaPeriodInicial.BaseThreadExitoso Then
                    ' The worker's error text is placed two lines below the generic failure text
                    ' 16007.
                    msjTodosLosPeriodos = Environment.NewLine & Environment.NewLine & _
                            oThreadReposicionarEmpresaPeriodInicial.MsjError
                    AyudaPantalla.MostrarMensajeModal(Me, Header, MitaVo.SoporteDeIdiomas.TomarTextoConArgs(16007, msjTodosLosPeriodos), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, "", "", "")
                    resultado = False
                    ' Leaves the Try without storing the new date; the Finally block still runs.
                    Exit Try
                End If

                'La inicilaizacion era correcta con lo que salvamos la fecha en el campo
                _dtFechaPeriodoInicial = dtFechaNueva

                'Establecemos que ha ido bien
                resultado = True

            Catch excp As Exception
                'Componemos el mensaje a mostrar al usuario
                msjTodosLosPeriodos = Environment.NewLine & Environment.NewLine & _
                        TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(excp)

                'Mostramos el error al usuario
                AyudaPantalla.MostrarMensajeModal(Me, Header, MitaVo.SoporteDeIdiomas.TomarTextoConArgs(16007, msjTodosLosPeriodos), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, "", "", "")

                'Establecemos que ha ido mal
                resultado = False
            Finally
                ' Drops the worker references and disposes the waiting screen. Any exception from
                ' Dispose is swallowed, so it cannot change the result already decided.
                objReposicionarEmpresaPeriodInicialThread = Nothing
                oThreadReposicionarEmpresaPeriodInicial = Nothing

                'Cerramos la pantalla de espera
                'Destruimos la pantalla
                If Not _frmEspera Is Nothing Then
                    Try
                        _frmEspera.Dispose()
                        _frmEspera = Nothing
                    Catch excp As Exception
                        'Nada
                    End Try
                End If
            End Try
        End If     '    If resultado Then


        'Generar los logs
        If resultado Then
            ' The change log is written only after a successful repositioning, under the
            ' Parametrizacion area, with the company id as both the first and second arguments.
            CampoValidacionManejarChangeLog(_empresa.Idempresa, _
                                            _empresa.Idempresa, _
                                            GTAccesoCapaDatosSoporte.enDBChangeLogArea.Parametrizacion, _
                                            String.Empty)
        End If

        'Devolver el resultado
        Return resultado
    End Function

    ''' <summary>
    ''' Worker run on a separate thread. The constructor captures every input, so IniciarThread
    ''' needs nothing from the form except the waiting screen it closes at the end.
    ''' </summary>
    Private Class ThreadReposicionarEmpresaPeriodInicial
        Inherits RalvoNia.BaseThread

        ''' <summary>
        ''' Used only to close the waiting screen once the data call has returned.
        ''' </summary>
        Dim _frmEspera As frmEspera = Nothing
        Dim _iIDEmpresa As Integer = -1
        Dim _iIDUsuario As Integer = -1
        Dim _dtFechaPeriodoInicialEmpressa As Date = Nothing
        Dim _dtFechaPrimerPeriodoPrimerDia As Date = Nothing
        Dim _dtFechaUltimoPeriodoUltimoDia As Date = Nothing
        Dim _bMantenerLogsParaEliminados As Boolean = False
        Dim _bMantenerLogsParaApuntes As Boolean = False
        Dim _bMantenerLogsParaPlans As Boolean = False
        Dim _bMantenerLogsDiaNoLaborables As Boolean = False

        ''' <summary>
        ''' Copies the values Aceptar computed on the UI thread, so the worker never reads the date
        ''' control or the preferences.
        ''' </summary>
        Public Sub New(ByVal frmEspera As frmEspera, _
                       ByVal iIDEmpresa As Integer, _
                       ByVal iIDUsuario As Integer, _
                       ByVal dtFechaPeriodoInicialEmpressa As Date, _
                       ByVal dtFechaPrimerPeriodoPrimerDia As Date, _
                       ByVal dtFechaUltimoPeriodoUltimoDia As Date, _
                       ByVal bMantenerLogsParaEliminados As Boolean, _
                       ByVal bMantenerLogsParaApuntes As Boolean, _
                       ByVal bMantenerLogsParaPlans As Boolean, _
                       ByVal bMantenerLogsDiaNoLaborables As Boolean)

            'Inicilizamos las variables
            _frmEspera = frmEspera
            _iIDEmpresa = iIDEmpresa
            _iIDUsuario = iIDUsuario
            _dtFechaPeriodoInicialEmpressa = dtFechaPeriodoInicialEmpressa
            _dtFechaPrimerPeriodoPrimerDia = dtFechaPrimerPeriodoPrimerDia
            _dtFechaUltimoPeriodoUltimoDia = dtFechaUltimoPeriodoUltimoDia
            _bMantenerLogsParaEliminados = bMantenerLogsParaEliminados
            _bMantenerLogsParaApuntes = bMantenerLogsParaApuntes
            _bMantenerLogsParaPlans = bMantenerLogsParaPlans
            _bMantenerLogsDiaNoLaborables = bMantenerLogsDiaNoLaborables
        End Sub


        ''' <summary>
        ''' Entrada del hilo: repone el periodo inicial de la empresa con los datos tomados en el
        ''' constructor, deja el resultado (o el mensaje de error) en BaseThread y cierra la
        ''' pantalla de espera.
        ''' </summary>
        Public Overrides Sub IniciarThread()
            ' The waiting screen is closed only after EjecutarTarea returns, so the ShowDialog in
            ' Aceptar is released once the success flag and error message are settled.
            MyBase.EjecutarTarea(Sub() GTAccesoCapaDatosSoporte.SoporteEmpresas.ReposicionarEmpresaPeriodInicial(_iIDEmpresa, _iIDUsuario, _dtFechaPeriodoInicialEmpressa, _dtFechaPrimerPeriodoPrimerDia, _dtFechaUltimoPeriodoUltimoDia, _bMantenerLogsParaEliminados, _bMantenerLogsParaApuntes, _bMantenerLogsParaPlans, _bMantenerLogsDiaNoLaborables))

            ' La pantalla de espera se cierra en su propio hilo. Si aun no se ha mostrado, MataMe
            ' solo deja la marca de cierre y la pantalla se cierra al mostrarse.
            _frmEspera.MataMe(Me, EventArgs.Empty)
        End Sub

    End Class

End Class
