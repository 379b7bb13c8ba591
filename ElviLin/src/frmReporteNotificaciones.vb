' Collects yearly periods, page orientation and a negative-balance colouring choice, then builds a
' notifications report on a worker thread and shows it in a preview window. The constructor takes
' the caller's checked items, and their date tags decide which periods start out checked. On
' Aceptar, the chosen values go to the nested worker class. A wait screen blocks the dialog
' modally until the worker closes it. Once that screen returns, the worker's success flag, report
' slot, name and date are read back on the UI thread.
#Region "-----------------------------------------------------------_INFORMACION_-----------------------------------------------------------"

#Region "Importaciones"

Imports MitaVo
Imports TelsaTra
Imports RalvoNia
Imports RalvoNia.AyudaGeneral
Imports DorraVik
Imports DorraVik.SchemaFuente
Imports AlroVio
Imports QuameDor

#End Region

#Region "Referencias"

'No hay referencias

#End Region

#Region "Resumen"

'Manejado de archivo principal de la pantalla

#End Region

#End Region

Partial Public Class frmReporteNotificaciones
    Inherits frmBase

#Region "-----------------------------------------------------------_INICIALIZACION_-----------------------------------------------------------"

#Region "Variables"

    ''' <summary>
    ''' Caller-supplied items used only to pre-check periods. Each ItemTag must convert with CDate,
    ''' or InicializarPeriodos throws while the form is being built.
    ''' </summary>
    Private _lsCheckedItem As List(Of SimpleItemCheckList) = Nothing

#End Region

#Region "Inicializacion de Pantalla"

    Sub New(ByVal lsCheckedItem As List(Of SimpleItemCheckList))

        MyBase.New()

        InitializeComponent()

        ' The mode must be set before InicializarControlesPosicion runs. That method enables the
        ' combos only in General mode.
        MyBase.ModoPantalla = IBackgroundSkinBase.enModoPantalla.General
        ' Must be stored before InicializarControles runs, because InicializarPeriodos iterates
        ' this list.
        _lsCheckedItem = lsCheckedItem

        ' Order matters here: screen settings and fonts come first, then layout (which reads the
        ' mode), then control contents, and only then titles and validators that refer to the
        ' filled controls.
        InicializarPantalla()
        InicializarControlesPresentacionVisual()
        InicializarControlesPosicion()
        InicializarEventosDePantalla()

        InicializarControles()

        InicializarCamposTitulos()

        InicializarValidacion()

        EsInitializado = True

    End Sub

    Private Sub InicializarPantalla()

        PermiteCambiarTamano = False
        PermiteCerrar = True

        MyBase.IgnorarIsDirty = True
        PantallaBackgroundPaint = New BackgroundSkinPantellaStandard
        MyBase.Header = SoporteDeIdiomas.TomarTexto(52200)
        MyBase.HeaderImage = My.Resources.ReportesNotificaciones_48x48

    End Sub

    Private Sub InicializarControlesPresentacionVisual()

        Dim myfuente As Font = Nothing
        Dim iCampoAltura As Integer = -1
        Dim iCampoTamano As Integer = -1
        Dim iCampoTamanoItem As Integer

        iCampoTamanoItem = -1

        myfuente = SchemaFuente.FuenteCamposContenido
        iCampoAltura = SchemaFuente.CampoTamano
        iCampoTamano = SchemaFuente.CamposContenidoTextoTamano
        iCampoTamanoItem = SchemaFuente.CampoTamanoItem

        Me.cbcPeriodo.Font = myfuente
        Me.cboOrientacion.Font = myfuente
        Me.cboColoresNegativos.Font = myfuente
        ' HeightFixed takes the field height from SchemaFuente, while ItemHeight below takes the
        ' separate per-item height, so the closed box and its dropdown rows can differ in size.
        Me.cbcPeriodo.HeightFixed = iCampoAltura
        Me.cboOrientacion.HeightFixed = iCampoAltura
        Me.cboColoresNegativos.HeightFixed = iCampoAltura

        Me.cbcPeriodo.ItemHeight = iCampoTamanoItem
        Me.cboOrientacion.ItemHeight = iCampoTamanoItem
        Me.cboColoresNegativos.ItemHeight = iCampoTamanoItem

    End Sub

    Private Sub InicializarControlesPosicion()

        Dim iAltoOffset As Integer = -1
        Dim iBordeFormulario As Integer = -1
        Dim iDistControles As Integer = -1
        Dim iCampoIncrementoVert As Integer = -1
        Dim iBotonoHeight As Integer = -1
        Dim iCampoAncho As Integer
        Dim bHabilitado As Boolean = False

        iCampoAncho = 225

        ' First row sits under the header line, one border and the title font height, which leaves
        ' room for the title text drawn above each combo.
        iAltoOffset = MyBase.PantallaBackgroundPaint.CabeceraLineaTope + PantallaBorde + CamposTitulosFuenteTamano

        iBordeFormulario = PantallaBorde
        iDistControles = PantallaControlesIncrHorz
        iCampoIncrementoVert = SchemaFuente.CampoIncrementoVerticalConCabecera
        iBotonoHeight = SchemaFuente.BotoneHeight
        ' True only in General mode. Any other mode leaves all three combos disabled.
        bHabilitado = (ModoPantalla = IBackgroundSkinBase.enModoPantalla.General)

        Me.cbcPeriodo.Top = iAltoOffset
        Me.cbcPeriodo.Left = iBordeFormulario * 2
        ' The period combo spans both columns: two field widths plus one gap, so 2 × 225 + gap.
        Me.cbcPeriodo.Width = (iCampoAncho * 2) + iDistControles
        Me.cbcPeriodo.Enabled = bHabilitado

        Me.cboOrientacion.Top = iAltoOffset + iCampoIncrementoVert
        Me.cboOrientacion.Left = iBordeFormulario * 2
        Me.cboOrientacion.Width = iCampoAncho
        Me.cboOrientacion.Enabled = bHabilitado

        Me.cboColoresNegativos.Top = iAltoOffset + iCampoIncrementoVert
        ' The right column starts one gap past the orientation combo, so both second-row combos
        ' line up under the period combo.
        Me.cboColoresNegativos.Left = Me.cboOrientacion.Left + Me.cboOrientacion.Width + iDistControles
        Me.cboColoresNegativos.Width = iCampoAncho
        Me.cboColoresNegativos.Enabled = bHabilitado

        ' With border B and gap D the width is 4B + 450 + D. The content spans from 2B to 2B + 450
        ' + D, leaving 2B on the right. For example, B = 10 and D = 5 give 495.
        Me.Width = (iBordeFormulario * 4) + (iCampoAncho * 2) + (iDistControles * 1)
        ' Height is the bottom of the second row plus room for the buttons and three border
        ' widths.
        Me.Height = Me.cboColoresNegativos.Top + Me.cboColoresNegativos.Height + iBotonoHeight + (iBordeFormulario * 3)

    End Sub

    Private Sub InicializarCamposTitulos()

        MyBase.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cbcPeriodo, SoporteDeIdiomas.TomarTexto(12006), True)
        MyBase.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboOrientacion, SoporteDeIdiomas.TomarTexto(66403), True)
        MyBase.PantallaBackgroundPaint.LlevarTextoTitulo(Me.cboColoresNegativos, SoporteDeIdiomas.TomarTexto(66404), True)

    End Sub

    Private Sub InicializarValidacion()

        ' The text ids 12006, 66403 and 66404 match those used for the titles in
        ' InicializarCamposTitulos, so a validation message names the same field the user sees.
        CampoValidacionAgregar(New CampoValidacionComboBoxCheck(Me, MyBase.errProveedor, Me.cbcPeriodo, 12006, True), True)
        CampoValidacionAgregar(New CampoValidacionComboBoxDropDownList(Me, MyBase.errProveedor, Me.cboOrientacion, 66403, False), True)
        CampoValidacionAgregar(New CampoValidacionComboBoxDropDownList(Me, MyBase.errProveedor, Me.cboColoresNegativos, 66404, False), True)

    End Sub

    Private Sub InicializarEventosDePantalla()

        'No hay eventos

    End Sub

    Private Sub InicializarControles()

        ' Each filler clears its own combo before adding items, so calling this again rebuilds the
        ' lists rather than appending to them.
        InicializarVarias()
        InicializarPeriodos()
        InicializarOrientacion()
        InicializarSaldoNegativo()

    End Sub

    Private Sub InicializarVarias()

        ''No hay

    End Sub

    Private Sub InicializarPeriodos()

        Dim dtPeriodoDesde As Date = Nothing
        Dim dtPeriodoHasta As Date = Nothing
        Dim bExisteItem As Boolean = False

        Dim oItemCkL As SimpleItemCheckList = Nothing

        ' The range runs from the company's first possible period to the first day of the current
        ' period, and both ends are included.
        dtPeriodoDesde = SistemaPreferencias.EmpresaSeleccionada.FechaPrimerPeriodoPosiblePrimerDia
        dtPeriodoHasta = SistemaPreferencias.EmpresaSeleccionada.FechaPrimerDiaPeriodoEnCurso

        Me.cbcPeriodo.NroItemsMostrar = 5
        Me.cbcPeriodo.ItemTodosMostrar = True
        Me.cbcPeriodo.BeginUpdate()
        Me.cbcPeriodo.Clear()

        ' One item is added per year. If the first date is already past the current period, no
        ' items are added and the list is empty. If the start is three years before the end, four
        ' items are added.
        While dtPeriodoDesde <= dtPeriodoHasta
            bExisteItem = False

            ' Linear scan of the caller's items. An item counts as checked only when its date
            ' equals this period's date exactly, including any time part.
            For Each oItemCkL In Me._lsCheckedItem
                If CDate(oItemCkL.ItemTag) = dtPeriodoDesde Then
                    bExisteItem = True
                    Exit For
                End If
            Next

            ' Every item gets id -1, so the date passed as the tag is what tells periods apart.
            ' These tags are what CheckedItems hands to the worker.
            oItemCkL = New SimpleItemCheckList(-1, PeriodoInfo.ObtenerPeriodoPresentacionCorto(dtPeriodoDesde, True), 1, bExisteItem, dtPeriodoDesde)
            Me.cbcPeriodo.AgregarItem(oItemCkL)

            ' The date steps by whole years. If the end date is not an exact year step from the
            ' start, the loop stops at the last date not past it.
            dtPeriodoDesde = dtPeriodoDesde.AddYears(1)
        End While

        Me.cbcPeriodo.EndUpdate()

    End Sub

    Private Sub InicializarOrientacion()

        Me.cboOrientacion.BeginUpdate()

        Me.cboOrientacion.Clear()
        ' Aceptar reads the selected item's ItemTag with CBool as the vertical-orientation flag.
        Me.cboOrientacion.AgregarItem(New SimpleItem(66606, SoporteDeIdiomas.TomarTexto(66606), 0, False))
        Me.cboOrientacion.AgregarItem(New SimpleItem(66607, SoporteDeIdiomas.TomarTexto(66607), 1, True))

        Me.cboOrientacion.EndUpdate()

        ' Index 0 is preselected, so SelectedItem is set and Aceptar gets the first entry unless
        ' the user changes it.
        Me.cboOrientacion.SelectedIndex = 0

    End Sub
    Private Sub InicializarSaldoNegativo()

        Me.cboColoresNegativos.BeginUpdate()

        Me.cboColoresNegativos.Clear()
        ' The ids and texts come from the shared boolean helpers. Aceptar reads the selected tag
        ' with CBool as the negative-colour flag.
        Me.cboColoresNegativos.AgregarItem(New SimpleItem(ObtenerBooleanComoIdiomaID(False), ObtenerBooleanComoString(False), 0, False))
        Me.cboColoresNegativos.AgregarItem(New SimpleItem(ObtenerBooleanComoIdiomaID(True), ObtenerBooleanComoString(True), 1, True))

        Me.cboColoresNegativos.EndUpdate()

        Me.cboColoresNegativos.SelectedIndex = 0

    End Sub

#End Region

#End Region

#Region "-----------------------------------------------------------_ABM_-----------------------------------------------------------"

#Region "Manejo de Pantalla"

    Protected Overrides Function Validar() As Boolean

        Dim bResultado As Boolean = True

        ' Only the first-level check of the validators registered in InicializarValidacion decides
        ' whether Aceptar may run.
        bResultado = MyBase.CampoValidacionValidarPrimerNivel
        Return bResultado

    End Function
    Protected Overrides Function Aceptar() As Boolean

        Dim bResultado As Boolean = True

        ' The result comes straight from the report routine, so it is False when the worker failed
        ' or an exception was caught.
        bResultado = ManejarCrearReporteDeNotificaciones()

        Return bResultado

    End Function

#End Region

#Region "Logicas"

    Private Function ManejarCrearReporteDeNotificaciones() As Boolean

        Dim bResultado As Boolean = True
        Dim frmEspera As frmEspera = Nothing
        Dim oThrCrearReporteDeNotificaciones As ThreadCrearReporteDeNotificaciones = Nothing
        Dim frmVerReporte As frmReporteVistaPrevia = Nothing
        Dim strMsj As String = String.Empty
        Dim thrTarea As System.Threading.Thread = Nothing

        Try

            ' The wait screen is created before the worker, because the worker needs it in order
            ' to close it when done.
            frmEspera = AyudaPantalla.CrearMensajeEspera(Me, SoporteDeIdiomas.TomarTexto(66007))
            oThrCrearReporteDeNotificaciones = New ThreadCrearReporteDeNotificaciones(frmEspera, _
                                                                                     Me.cbcPeriodo.CheckedItems, _
                                                                                     CBool(cboOrientacion.SelectedItem.ItemTag), _
                                                                                     CBool(cboColoresNegativos.SelectedItem.ItemTag))
            ' The thread starts before ShowDialog. ShowDialog then blocks this UI thread until the
            ' worker's MataMe closes the wait screen, so the fields read below have been set by
            ' then.
            thrTarea = New System.Threading.Thread(New System.Threading.ThreadStart(AddressOf oThrCrearReporteDeNotificaciones.IniciarThread))
            thrTarea.Start()
            frmEspera.ShowDialog(Me)

            ' BaseThreadExitoso is set inside the base class's EjecutarTarea. Only on success are
            ' the report slot, name and date used.
            If oThrCrearReporteDeNotificaciones.BaseThreadExitoso Then

                ' The preview receives the slot, name and date the worker produced.
                frmVerReporte = New frmReporteVistaPrevia(frmReporteVistaPrevia.enReporteModo.ReporteNotificaciones, _
                                                          oThrCrearReporteDeNotificaciones.ReportSlot, _
                                                          oThrCrearReporteDeNotificaciones.NombreDeReporte, _
                                                          oThrCrearReporteDeNotificaciones.FechaDeReporte)

                frmVerReporte.ShowDialog(Me)

            Else
                ' Two line breaks separate the worker's error text from the template text 67601 it
                ' is inserted into.
                strMsj = Environment.NewLine & Environment.NewLine & oThrCrearReporteDeNotificaciones.MsjError
                AyudaPantalla.MostrarMensajeModal(Me, _
                                                  MyBase.Header, _
                                                  SoporteDeIdiomas.TomarTextoConArgs(67601, strMsj), _
                                                  frmMsgBox.enMsgBoxTipo.Error, _
                                                  frmMsgBox.enMsgBoxBotones.OK, _
                                                  "", "", "")

                bResultado = False
            End If

        Catch oEx As Exception
            ' Exceptions raised on this thread, for example while building the worker or showing
            ' the preview, are reported with the innermost exception message through the same
            ' 67601 template.
            strMsj = Environment.NewLine & Environment.NewLine & DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(oEx)
            AyudaPantalla.MostrarMensajeModal(Me, _
                                              MyBase.Header, _
                                              SoporteDeIdiomas.TomarTextoConArgs(67601, strMsj), _
                                              frmMsgBox.enMsgBoxTipo.Error, _
                                              frmMsgBox.enMsgBoxBotones.OK, _
                                              "", "", "")

            bResultado = False
        Finally
            ' Both forms are disposed whether the report succeeded or not. A failure while
            ' disposing is swallowed, so it cannot replace the result already decided.
            thrTarea = Nothing
            oThrCrearReporteDeNotificaciones = Nothing

            If Not frmEspera Is Nothing Then
                Try
                    frmEspera.Dispose()
                    frmEspera = Nothing
                Catch
                End Try
            End If

            If Not frmVerReporte Is Nothing Then
                Try
                    frmVerReporte.Dispose()
                    frmVerReporte = Nothing
                Catch
                End Try
            End If
        End Try

        Return bResultado

    End Function

#End Region

#Region "clases"

    ''' <summary>
    ''' Runs on the worker thread. It is filled once through the constructor, does its work in
    ''' IniciarThread, and is read by the UI thread only after the wait screen closes.
    ''' </summary>
    Private Class ThreadCrearReporteDeNotificaciones
        Inherits RalvoNia.BaseThread

        Private _frmEspera As frmEspera = Nothing
        Private _lsPeriodo As List(Of SimpleItemCheckList) = Nothing
        Private _bEsVertical As Boolean = False
        Private _bColoresNegativos As Boolean = False

        Private _strNombreDeReporte As String = String.Empty
        Private _dtFechaDeReporte As Date = Nothing
        ''' <summary>
        ''' Stays Nothing until the task assigns it, and is read through ReportSlot only when
        ''' BaseThreadExitoso is true.
        ''' </summary>
        Private _reportSlot As PerpetuumSoft.Reporting.Components.ReportSlot = Nothing

        ''' <summary>
        ''' Holds the checked period list object itself and copies the two flags. The UI combos are
        ''' never touched from the worker thread.
        ''' </summary>
        Public Sub New(ByVal frmEspera As frmEspera, _
                       ByVal lsPeriodo As List(Of SimpleItemCheckList), _
                       ByVal bEsVertical As Boolean, _
                       ByVal bColoresNegativos As Boolean)

            Me._frmEspera = frmEspera
            Me._lsPeriodo = lsPeriodo
            Me._bEsVertical = bEsVertical
            Me._bColoresNegativos = bColoresNegativos


        End Sub

        Public ReadOnly Property NombreDeReporte() As String
            Get
                Return _strNombreDeReporte
            End Get
        End Property
        Public ReadOnly Property FechaDeReporte() As Date
            Get
                Return _dtFechaDeReporte
            End Get
        End Property
        Public ReadOnly Property ReportSlot() As PerpetuumSoft.Reporting.Components.ReportSlot
            Get
                Return _reportSlot
            End Get
        End Property

        ''' <summary>
        ''' Entrada del hilo: crea el reporte de notificaciones con los datos tomados en el
        ''' constructor, deja el resultado (o el mensaje de error) en BaseThread y cierra la
        ''' pantalla de espera.
        ''' </summary>
        Public Overrides Sub IniciarThread()
            ' The lambda passes the period list, the name and date fields, and both flags to
            ' CrearReporteNotificaciones, then stores the returned slot. The name and date fields
            ' are set nowhere else in this class, and the UI reads them only after the wait screen
            ' closes.
            MyBase.EjecutarTarea(Sub() _reportSlot = GTReportes.ReporteNotificaciones.CrearReporteNotificaciones(_lsPeriodo, _strNombreDeReporte, _dtFechaDeReporte, _bEsVertical, _bColoresNegativos))

            ' La pantalla de espera se cierra en su propio hilo. Si aun no se ha mostrado, MataMe
            ' solo deja la marca de cierre y la pantalla se cierra al mostrarse.
            _frmEspera.MataMe(Me, EventArgs.Empty)
        End Sub

    End Class

#End Region

#End Region

End Class
