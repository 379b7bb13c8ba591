' A form for adding, editing or viewing a non-working-day record, which is a named date range with
' optional notes. Both constructors set the mode and the source data, then run the same fixed
' chain of Inicializar methods, and finally set EsInitializado so that the date-change handlers
' start keeping the start date no later than the end date. Validar checks the fields, limits the
' range to one month and asks the selected company whether the days are unique. Aceptar calls
' Agregar or Editar, which copy the controls into _diaNoLaborable and persist it through
' SoporteDiaNoLaborable, and then records a change log when the save succeeds.
Imports CysaTo.EntityClasses
Imports DorraVik
Imports enModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla
Imports QuameDor
Imports GTAccesoCapaDatosSoporte
Imports MimeNix
Imports MitaVo.SoporteDeIdiomas

Public Class frmDiasNoLaborablesAgregarEditarVisualizar
    ''' <summary>
    ''' Stays Nothing in add mode until Agregar creates it. Editar, ManejarVisualizarLogs, the
    ''' Editar branch of Validar and the change-log call in Aceptar all read it directly, so they
    ''' depend on it being set.
    ''' </summary>
    Private _diaNoLaborable As DiaNoLaborableMasterEntity = Nothing
    ''' <summary>
    ''' Read only by InicializarCalendarios, and only when no entity was supplied; it then becomes
    ''' both the start date and the end date.
    ''' </summary>
    Private _dtFechaInicial As Date = Nothing

    '***************************************************************************************************************************************************
    '******************************************************** Inicializacion ***************************************************************************
    '***************************************************************************************************************************************************
#Region "Inicializacion"
    ''' <summary>
    ''' Used when there is no existing record. ModoPantalla must be set before InicializarPantalla,
    ''' because the header, the log button, the enabled state of the fields and the validation all
    ''' branch on it. _dtFechaInicial must be set before InicializarControles reads it.
    ''' </summary>
    Public Sub New(ByVal modoPantalla As enModoPantalla, ByVal dtFechaInicial As Date)
        MyBase.New()

        Me.InitializeComponent()

        '1ro, asigno el modo que tendra esta pantalla actual
        Me.ModoPantalla = modoPantalla
        Me._dtFechaInicial = dtFechaInicial

        '2do, inicializo los compontentes de la pantalla
        Me.InicializarPantalla()
        Me.InicializarControlesPresentacionVisual()
        Me.InicializarControlesPosicion()
        Me.InicializarEventosDePantalla()
        Me.InicializarControles()
        Me.InicializarCamposTitulos()
        Me.InicializarValidacion()

        '3ro, una vez que ya inicializaron todos los controles, la pantalla esta lista para comportarse
        Me.EsInitializado = True
    End Sub

    ''' <summary>
    ''' Used with an existing record, for editing or viewing. The entity is stored before
    ''' InicializarControles, because InicializarVarias and InicializarCalendarios fill the fields
    ''' from it, and the log button reads its id.
    ''' </summary>
    Public Sub New(ByVal modoPantalla As enModoPantalla, ByVal diaNoLaborable As DiaNoLaborableMasterEntity)
        MyBase.New()

        Me.InitializeComponent()

        '1ro, asigno el modo que tendra esta pantalla actual
        Me.ModoPantalla = modoPantalla
        Me._diaNoLaborable = diaNoLaborable

        '2do, inicializo los compontentes de la pantalla
        Me.InicializarPantalla()
        Me.InicializarControlesPresentacionVisual()
        Me.InicializarControlesPosicion()
        Me.InicializarEventosDePantalla()
        Me.InicializarControles()
        Me.InicializarCamposTitulos()
        Me.InicializarValidacion()

        '3ro, una vez que ya inicializaron todos los controles, la pantalla esta lista para comportarse
        Me.EsInitializado = True
    End Sub

    ''' <summary>
    ''' The header text and image follow the mode; Visualizar reuses the edit image.
    ''' </summary>
    Private Sub InicializarPantalla()
        '1ro el tamano y titulo
        Me.PermiteCambiarTamano = False
        Me.PermiteCerrar = True
        Me.PantallaBackgroundPaint = New BackgroundSkinPantellaStandard

        Select Case Me.ModoPantalla
            Case enModoPantalla.Agregar
                Me.Header = TomarTexto(30200)
                Me.HeaderImage = My.Resources.DiasNoLaborablesAgregar_48x48
            Case enModoPantalla.Editar
                Me.Header = TomarTexto(30201)
                Me.HeaderImage = My.Resources.DiasNoLaborablesEditar_48x48
            Case enModoPantalla.Visualizar
                Me.Header = TomarTexto(30203)
                Me.HeaderImage = My.Resources.DiasNoLaborablesEditar_48x48
        End Select

        'Opcion con botones
        If (Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Editar Or Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Visualizar) _
        And AlroVio.SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(GTAccesoCapaDatosSoporte.enDBUsuarioPermiso.Administrador_DiasNoLaborables) _
        And AlroVio.SistemaPreferencias.EmpresaSeleccionada.ParametroLogsDeDiasNoLaborables Then
            ' Option button 1, also reached with F7, leads through OpcionSelected to
            ' ManejarVisualizarLogs. It is shown only in edit or view mode, when the user holds
            ' the non-working-days administrator permission and the company has the
            ' non-working-day log parameter turned on.
            Me.SetButtonOpcion1Visible(True, My.Resources.LogsLista_24x24, Nothing, TomarTexto(30204), Keys.F7)
        End If
    End Sub

    ''' <summary>
    ''' Applies the shared schema font and the standard field height. InicializarControlesPosicion
    ''' uses these heights to size the form, so this method must run first.
    ''' </summary>
    Private Sub InicializarControlesPresentacionVisual()
        '1ro los font
        Dim fuente As Font = Nothing
        Dim campoFuenteTamano As Integer = -1, campoParaTextoFuenteTamano As Integer = -1, campoParaItemFuenteTamano As Integer = -1

        fuente = SchemaFuente.FuenteCamposContenido
        campoFuenteTamano = SchemaFuente.CampoTamano
        campoParaTextoFuenteTamano = SchemaFuente.CamposContenidoTextoTamano
        campoParaItemFuenteTamano = SchemaFuente.CampoTamanoItem

        '2do. Coloco los font sobre los controles
        Me.txtNombre.Font = fuente
        Me.dtpFechaInicio.Font = fuente
        Me.dtpFechaUltimo.Font = fuente
        Me.txtNotas.Font = fuente

        '3ro. Les doy una altura fija para mantener los tamanos en forma uniforme
        Me.txtNombre.Height = campoFuenteTamano
        Me.dtpFechaInicio.Height = campoFuenteTamano
        Me.dtpFechaUltimo.Height = campoFuenteTamano
        Me.txtNotas.Height = campoFuenteTamano

        'Para las cantidades de renglones (Los que no son multilineas ya tienen la altura hard code y la cantidad fija de renglones multilineas)
        If campoParaTextoFuenteTamano > 12 Then
            Me.txtNotas.Height = 8 + campoParaTextoFuenteTamano * 3
        Else
            Me.txtNotas.Height = 8 + campoParaTextoFuenteTamano * 4
        End If
    End Sub

    ''' <summary>
    ''' Lays out three rows: the name across the full width, then the two date pickers side by side,
    ''' then the notes across the full width. Each row below the header moves down by campoIncrVert.
    ''' </summary>
    Private Sub InicializarControlesPosicion()
        Dim cabeceraPosicionY As Integer = -1, pantallaFuenteTamano As Integer = -1, pantallaControlesIncrHorz As Integer = -1, campoIncrVert As Integer = -1
        Dim botonTamano As Integer = -1, campoStandardWidth As Integer = -1, seVisualiza As Boolean = False

        campoStandardWidth = 190
        cabeceraPosicionY = Me.PantallaBackgroundPaint.CabeceraLineaTope + SchemaFuente.PantallaBorde + SchemaFuente.CamposTitulosFuenteTamano
        pantallaFuenteTamano = SchemaFuente.PantallaBorde
        pantallaControlesIncrHorz = SchemaFuente.PantallaControlesIncrHorz
        campoIncrVert = SchemaFuente.CampoIncrementoVerticalConCabecera
        botonTamano = SchemaFuente.BotoneHeight
        ' The fields are enabled only in add or edit mode, so Visualizar shows read-only fields.
        seVisualiza = (Me.ModoPantalla = enModoPantalla.Agregar Or Me.ModoPantalla = enModoPantalla.Editar)

        'Los coloco en la posicion correcta 
        Me.txtNombre.Top = cabeceraPosicionY
        Me.txtNombre.Left = pantallaFuenteTamano * 2
        ' The width equals two picker widths plus one gap, so the name lines up with both date
        ' pickers. With a gap of 6, this is 190 * 2 + 6 = 386.
        Me.txtNombre.Width = campoStandardWidth * 2 + pantallaControlesIncrHorz
        Me.txtNombre.Enabled = seVisualiza

        Me.dtpFechaInicio.Top = cabeceraPosicionY + campoIncrVert
        Me.dtpFechaInicio.Left = pantallaFuenteTamano * 2
        Me.dtpFechaInicio.Width = campoStandardWidth
        Me.dtpFechaInicio.Enabled = seVisualiza

        Me.dtpFechaUltimo.Top = cabeceraPosicionY + campoIncrVert
        ' Starts after the first picker plus the horizontal gap, so its right edge matches the
        ' right edge of the name and notes boxes.
        Me.dtpFechaUltimo.Left = dtpFechaInicio.Left + dtpFechaInicio.Width + pantallaControlesIncrHorz
        Me.dtpFechaUltimo.Width = campoStandardWidth
        Me.dtpFechaUltimo.Enabled = seVisualiza

        Me.txtNotas.Top = cabeceraPosicionY + campoIncrVert * 2
        Me.txtNotas.Left = pantallaFuenteTamano * 2
        Me.txtNotas.Width = campoStandardWidth * 2 + pantallaControlesIncrHorz
        Me.txtNotas.Enabled = seVisualiza

        'Esto hay que hacerlo al final de todo
        Me.Width = (pantallaFuenteTamano * 4) + (campoStandardWidth * 2) + (pantallaControlesIncrHorz * 1)
        Me.Height = txtNotas.Top + txtNotas.Height + botonTamano + (pantallaFuenteTamano * 3)
    End Sub

    ''' <summary>
    ''' The text ids here are the same ones InicializarValidacion passes (12015, 12010, 12011 and
    ''' 12014), so each title matches the name used in that field's validation.
    ''' </summary>
    Private Sub InicializarCamposTitulos()
        'Agrego los titulos a los campos correspondientes, sin tooltip
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtNombre, MitaVo.SoporteDeIdiomas.TomarTexto(12015), True)
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.dtpFechaInicio, MitaVo.SoporteDeIdiomas.TomarTexto(12010), True)
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.dtpFechaUltimo, MitaVo.SoporteDeIdiomas.TomarTexto(12011), True)
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtNotas, MitaVo.SoporteDeIdiomas.TomarTexto(12014), False)
    End Sub

    Private Sub InicializarValidacion()
        ' Nothing is registered in view mode; Validar also returns True at once in that mode.
        If Me.ModoPantalla <> IBackgroundSkinBase.enModoPantalla.Visualizar Then
            'en todos los casos
            Me.CampoValidacionAgregar(New CampoValidacionTextBox(Me, Me.errProveedor, QuameDor.CampoValidacionBase.enValidacionTipo.SoloTrim, Me.txtNombre, 12015, True, 49), True)
            Me.CampoValidacionAgregar(New CampoValidacionComboBoxCalendario(Me, Me.errProveedor, Me.dtpFechaInicio, 12010), True)
            Me.CampoValidacionAgregar(New CampoValidacionComboBoxCalendario(Me, Me.errProveedor, Me.dtpFechaUltimo, 12011), True)
            Me.CampoValidacionAgregar(New CampoValidacionTextBoxMultiline(Me, Me.errProveedor, QuameDor.CampoValidacionBase.enValidacionTipo.SoloTrim, Me.txtNotas, 12014, False, 249), True)
        End If
    End Sub

    Private Sub InicializarEventosDePantalla()
        ' Both handlers check EsInitializado, so date changes raised before the constructor
        ' finishes are not corrected.
        AddHandler Me.dtpFechaInicio.OnFechaCambiar, AddressOf Me._dtpFechaInicioOnFechaCambiar
        AddHandler Me.dtpFechaUltimo.OnFechaCambiar, AddressOf Me._dtpFechaUltimoOnFechaCambiar
    End Sub

    Private Sub InicializarControles()
        'Inicializo los controles del detalle 
        Me.InicializarVarias()
        Me.InicializarCalendarios()
    End Sub

    ''' <summary>
    ''' Fills the name and notes from the entity, or leaves them empty when adding.
    ''' </summary>
    Private Sub InicializarVarias()
        If Me._diaNoLaborable IsNot Nothing Then
            Me.txtNombre.Text = Me._diaNoLaborable.NombreDiaNoLaborableMaster.Trim
            ' The notes field is tested for a null value first, and shown as empty in that case,
            ' before its text is read and trimmed.
            If Me._diaNoLaborable.TestCurrentFieldValueForNull(CysaTo.DiaNoLaborableMasterFieldIndex.NotasDiaNoLaborableMaster) Then
                Me.txtNotas.Text = String.Empty
            Else
                Me.txtNotas.Text = Me._diaNoLaborable.NotasDiaNoLaborableMaster.Trim
            End If
        Else
            Me.txtNombre.Text = String.Empty
            Me.txtNotas.Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Both pickers share the same allowed range, from the company's FechaSaldoInicial to
    ''' FechaUltimoPeriodoPosibleUltimoDia. Every date goes through ObtenerPrimerDelDia so that all
    ''' values are normalized the same way.
    ''' </summary>
    Private Sub InicializarCalendarios()
        Dim entificada As AlroVio.EmpresaSeleccionada = Nothing
        Dim fechaInicio As New Date, FechaFin As New Date

        entificada = AlroVio.SistemaPreferencias.EmpresaSeleccionada

        If Me._diaNoLaborable IsNot Nothing Then
            fechaInicio = RalvoNia.CalendarioInfo.ObtenerPrimerDelDia(Me._diaNoLaborable.FechaInicioDiaNoLaborableMaster)
            FechaFin = RalvoNia.CalendarioInfo.ObtenerPrimerDelDia(Me._diaNoLaborable.FechaUltimoDiaNoLaborableMaster)
        Else
            ' When adding, both pickers start on the same date, so the initial range is a single
            ' day.
            fechaInicio = RalvoNia.CalendarioInfo.ObtenerPrimerDelDia(Me._dtFechaInicial)
            FechaFin = RalvoNia.CalendarioInfo.ObtenerPrimerDelDia(Me._dtFechaInicial)
        End If

        Me.dtpFechaInicio.Initialize(fechaInicio, RalvoNia.CalendarioInfo.ObtenerPrimerDelDia(entificada.FechaSaldoInicial), RalvoNia.CalendarioInfo.ObtenerPrimerDelDia(entificada.FechaUltimoPeriodoPosibleUltimoDia))
        Me.dtpFechaUltimo.Initialize(FechaFin, RalvoNia.CalendarioInfo.ObtenerPrimerDelDia(entificada.FechaSaldoInicial), RalvoNia.CalendarioInfo.ObtenerPrimerDelDia(entificada.FechaUltimoPeriodoPosibleUltimoDia))
    End Sub

#End Region
    '***************************************************************************************************************************************************
    '******************************************************** Control de campos de pantalla ************************************************************
    '***************************************************************************************************************************************************
#Region "ControlDeCampos"
    Private Sub _dtpFechaInicioOnFechaCambiar(ByVal sender As MimeNix.GTComboBoxCalendario, ByVal dtFechaNuevo As Date)
        If Me.EsInitializado Then
            ' Keeps the start date no later than the end date by pulling the end forward. For
            ' example, with the end on the 10th, moving the start to the 12th sets the end to the
            ' 12th. If that change raises the end picker's handler, its comparison is then false,
            ' so the two handlers do not loop.
            If Me.dtpFechaUltimo.DiaSelecionado < Me.dtpFechaInicio.DiaSelecionado Then Me.dtpFechaUltimo.DiaSelecionado = Me.dtpFechaInicio.DiaSelecionado
        End If
    End Sub

    Private Sub _dtpFechaUltimoOnFechaCambiar(ByVal sender As MimeNix.GTComboBoxCalendario, ByVal dtFechaNuevo As Date)
        If Me.EsInitializado Then
            ' This mirrors the start handler. Moving the end before the start pulls the start back
            ' to the end date.
            If Me.dtpFechaInicio.DiaSelecionado > Me.dtpFechaUltimo.DiaSelecionado Then Me.dtpFechaInicio.DiaSelecionado = Me.dtpFechaUltimo.DiaSelecionado
        End If
    End Sub

#End Region

    '***************************************************************************************************************************************************
    '******************************************************** Funciones Publicas  **********************************************************************
    '***************************************************************************************************************************************************
#Region "FuncionesPublicas"
    ''' <summary>
    ''' After a successful add, this holds the entity that Agregar created and saved. In the other
    ''' modes it holds the entity passed to the constructor.
    ''' </summary>
    Public ReadOnly Property DiaNoLaborable() As DiaNoLaborableMasterEntity
        Get
            Return Me._diaNoLaborable
        End Get
    End Property

#End Region

    '***************************************************************************************************************************************************
    '******************************************************** Opciones de Grilla ***********************************************************************
    '***************************************************************************************************************************************************
#Region "OpcionesGrilla"
    Protected Overrides Sub OpcionSelected(ByVal iNroDeOpcion As Integer)
        ' Only option 1, the log button, is handled; any other option number does nothing.
        Select Case iNroDeOpcion
            Case 1
                Me.ManejarVisualizarLogs()
        End Select
    End Sub
#End Region

#Region "VisualizarLog"
    Private Sub ManejarVisualizarLogs()
        Dim frmVisualizarLog As frmLogsVisualizar = Nothing

        ' Needs _diaNoLaborable to be set, which holds because the button appears only in edit or
        ' view mode, where the constructor received the entity. The log form is shown modally and
        ' disposed after it closes.
        frmVisualizarLog = New frmLogsVisualizar(enDBChangeLogArea.DiasNoLaborables, Me._diaNoLaborable.IddiaNoLaborableMaster, True)
        frmVisualizarLog.ShowDialog(Me)
        frmVisualizarLog.Dispose()
    End Sub
#End Region

    '***************************************************************************************************************************************************
    '******************************************************** VALIDACION Y ACEPTACION ******************************************************************
    '***************************************************************************************************************************************************
#Region "ValidarYAceptarCambios"
    Protected Overrides Function Validar() As Boolean
        Dim esValidoValores As Boolean = True, bTieneError As Boolean = False
        Dim dtFechaDia As Date, dtFecha As Date, lstDiaNoLaborable As List(Of Date) = Nothing, lstDiaLaborable As List(Of Date) = Nothing

        'Ya esta validado, no sigo validando
        If Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Visualizar Then Return True

        ' The basic field checks run first; the checks below add to this result.
        esValidoValores = Me.CampoValidacionValidarPrimerNivel()

        'Valida que la fecha inicial no sea superior a 1 mes de diferencia con la final
        If Me.CampoValidacionPassedValidacion(dtpFechaInicio) And Me.CampoValidacionPassedValidacion(dtpFechaUltimo) Then
            ' Uses AddMonths, so the limit is one calendar month. For example, a start on Jan 15
            ' allows an end up to Feb 15, and Feb 16 fails. A start on Jan 31 moves to the last
            ' day of February, so an end on Mar 1 fails.
            If Me.dtpFechaInicio.DiaSelecionado.AddMonths(1) < Me.dtpFechaUltimo.DiaSelecionado Then
                Me.CampoValidacionSetError(dtpFechaUltimo, MitaVo.SoporteDeIdiomas.TomarTexto(31604))
                esValidoValores = False
            End If
        End If

        If Me.CampoValidacionPassedValidacion(dtpFechaInicio) And Me.CampoValidacionPassedValidacion(dtpFechaUltimo) Then
            'Valida si queda alguna fecha deshabilitada
            lstDiaNoLaborable = New List(Of Date)
            lstDiaLaborable = New List(Of Date)

            'Por cada df de las fechas, lo genero por cada dia de desde hasta
            dtFechaDia = Me.dtpFechaInicio.DiaSelecionado
            dtFecha = Me.dtpFechaUltimo.DiaSelecionado
            While dtFechaDia <= dtFecha
                lstDiaNoLaborable.Add(dtFechaDia)
                dtFechaDia = dtFechaDia.AddDays(1)
            End While

            'Por cada Valor de las fechas validos, lo genero por cada dia de desde hasta (Gralmente son los viejos que voy a actualizar)
            If Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Editar Then
                dtFechaDia = Me._diaNoLaborable.FechaInicioDiaNoLaborableMaster
                dtFecha = Me._diaNoLaborable.FechaUltimoDiaNoLaborableMaster
                While dtFechaDia <= dtFecha
                    lstDiaLaborable.Add(dtFechaDia)
                    dtFechaDia = dtFechaDia.AddDays(1)
                End While
            End If

            ' After the loops, dtFechaDia is one day past the last range built. The date it holds
            ' after this call is shown in long form in message 31600 on the end picker.
            If Not AlroVio.SistemaPreferencias.EmpresaSeleccionada.EsDiaNoLaborablesUnico(lstDiaNoLaborable, lstDiaLaborable, dtFechaDia) Then
                Me.CampoValidacionSetError(dtpFechaUltimo, MitaVo.SoporteDeIdiomas.TomarTextoConArgs(31600, RalvoNia.CalendarioInfo.ObtenerFechaLargo(dtFechaDia)))
                esValidoValores = False
            End If
        End If

        ' The checks do not stop at the first failure, so every failing field gets its own error
        ' mark.
        Return esValidoValores
    End Function

    ''' <summary>
    ''' In view mode, neither save runs and bTodoOk stays True.
    ''' </summary>
    Protected Overrides Function Aceptar() As Boolean
        Dim bTodoOk As Boolean = True

        Select Case Me.ModoPantalla
            Case enModoPantalla.Agregar
                bTodoOk = Me.Agregar()
            Case enModoPantalla.Editar
                bTodoOk = Me.Editar()
        End Select

        If bTodoOk Then
            ' Runs after any successful Aceptar, including view mode. It reads the company and
            ' record id from _diaNoLaborable; in add mode this is the entity Agregar just saved.
            Me.CampoValidacionManejarChangeLog(Me._diaNoLaborable.Idempresa, Me._diaNoLaborable.IddiaNoLaborableMaster, enDBChangeLogArea.DiasNoLaborables, String.Empty)
        End If

        Return bTodoOk
    End Function

    ''' <summary>
    ''' Builds a new entity from the controls and saves it for the selected company. The entity
    ''' replaces _diaNoLaborable before the save is tried, so it stays assigned even when the save
    ''' fails.
    ''' </summary>
    Private Function Agregar() As Boolean
        Dim esValido As Boolean = True
        Dim strMensajeErrorDetallado As String = String.Empty

        'Agrega los datos de la EntidadDiaNoLaborable pasado por parametro
        Me._diaNoLaborable = New DiaNoLaborableMasterEntity
        Me._diaNoLaborable.Idempresa = AlroVio.SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa
        Me._diaNoLaborable.NombreDiaNoLaborableMaster = txtNombre.Text.Trim
        ' The dates are normalized with ObtenerPrimerDelDia, in the same way the pickers were
        ' loaded.
        Me._diaNoLaborable.FechaInicioDiaNoLaborableMaster = RalvoNia.CalendarioInfo.ObtenerPrimerDelDia(Me.dtpFechaInicio.DiaSelecionado)
        Me._diaNoLaborable.FechaUltimoDiaNoLaborableMaster = RalvoNia.CalendarioInfo.ObtenerPrimerDelDia(Me.dtpFechaUltimo.DiaSelecionado)
        Me._diaNoLaborable.NotasDiaNoLaborableMaster = Me.txtNotas.Text.Trim

        Try
            SoporteDiaNoLaborable.AgregarDiaNoLaborable(AlroVio.SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, Me._diaNoLaborable)
            esValido = True
        Catch ex As Exception
            ' The error text is the innermost exception message, placed after two line breaks and
            ' inserted into message 16006.
            strMensajeErrorDetallado = Environment.NewLine & Environment.NewLine & TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            AyudaPantalla.MostrarMensajeModal(Me, Me.Header, MitaVo.SoporteDeIdiomas.TomarTextoConArgs(16006, strMensajeErrorDetallado), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK)
            esValido = False
        End Try

        Return esValido
    End Function

    ''' <summary>
    ''' Writes the control values onto the existing entity and saves it. The changed values stay on
    ''' _diaNoLaborable even when the save fails.
    ''' </summary>
    Private Function Editar() As Boolean
        Dim esValido As Boolean = True
        Dim strMensajeErrorDetallado As String = String.Empty

        'Agrega los datos de la EntidadDiaNoLaborable pasado por parametro
        Me._diaNoLaborable.NombreDiaNoLaborableMaster = txtNombre.Text.Trim
        Me._diaNoLaborable.FechaInicioDiaNoLaborableMaster = RalvoNia.CalendarioInfo.ObtenerPrimerDelDia(Me.dtpFechaInicio.DiaSelecionado)
        Me._diaNoLaborable.FechaUltimoDiaNoLaborableMaster = RalvoNia.CalendarioInfo.ObtenerPrimerDelDia(Me.dtpFechaUltimo.DiaSelecionado)
        Me._diaNoLaborable.NotasDiaNoLaborableMaster = Me.txtNotas.Text.Trim

        Try
            SoporteDiaNoLaborable.EditarDiaNoLaborable(Me._diaNoLaborable)
            esValido = True
        Catch ex As Exception
            strMensajeErrorDetallado = Environment.NewLine & Environment.NewLine & TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            ' Same error handling as Agregar, using message 16007 instead.
            AyudaPantalla.MostrarMensajeModal(Me, Me.Header, MitaVo.SoporteDeIdiomas.TomarTextoConArgs(16007, strMensajeErrorDetallado), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK)
            esValido = False
        End Try

        Return esValido
    End Function

#End Region

End Class
