Imports System.IO

Imports MimeNix
Imports DorraVik
Imports RalvoNia
Imports TelsaTra

Imports MitaVo
Imports AlroVio
Imports GTAccesoCapaDatosSoporte.SoporteAccesoDatos

Imports PerpetuumSoft.Reporting.Components
Imports PerpetuumSoft.Reporting.View
Imports PerpetuumSoft.Reporting.Export
Imports PerpetuumSoft.Reporting.Export.Pdf
Imports PerpetuumSoft.Reporting.Export.Rtf
Imports PerpetuumSoft.Reporting.Export.Excel
Imports PerpetuumSoft.Reporting.Export.Html


''' <summary>
''' Muestra un reporte en una pantalla estandard de vistas previas
''' </summary>
Public Class frmReporteVistaPrevia
    Inherits ElviLin.frmBase

#Region " Enumeradores "

    ''' <summary>
    ''' Enumerador idientificando tipo de reportes
    ''' </summary>
    Public Enum enReporteModo
        ''' <summary>
        ''' The values start at 1. Each one has its own header text and image in
        ''' InicializarPantalla.
        ''' </summary>
        ReporteAlarmas = 1
        ReporteConsolidacionDeTesorerias = 2
        ReporteNotificaciones = 3
        ReporteTesoreria = 4
        ReporteEntidades = 5
        ''' <summary>
        ''' Name the alarms plug-in uses when it previews its expired-alarms report.
        ''' </summary>
        VistaPrevia = ReporteAlarmas
    End Enum

#End Region ' Enumeradores


#Region " Private Members "

    ''' <summary>
    ''' Dato de report slot para generar el reporte
    ''' </summary>
    Private _reportSlot As ReportSlot = Nothing

    ''' <summary>
    ''' Modo de reporte a ser ejecutado
    ''' </summary>
    Private _reporteModo As enReporteModo = enReporteModo.ReporteAlarmas

    ''' <summary>
    ''' Nombre de reporte
    ''' </summary>
    Private _strNombreDeReporte As String = String.Empty

    ''' <summary>
    ''' Fecha a ser covertida como sufijo en el nombre del reporte 
    ''' </summary>
    Private _dtFechaDeReporte As Date = Nothing

#End Region ' Private Members


#Region " Constructores "

    ''' <summary>
    ''' Contructor de la clase
    ''' </summary>
    Public Sub New(ByVal reporteModo As enReporteModo, _
                   ByVal reportSlot As ReportSlot, _
                   ByVal strNombreDeReporte As String, _
                   ByVal dtFechaDeReporte As Date)

        ' The designer controls must exist before the steps below position them, hook their events
        ' and assign the viewer's source.
        Me.InitializeComponent()


        ' Poseer un skin tipo pantalla mantenimiento o pantalla estandard
        ' para realizar ltas, bajas y modificaciones
        MyBase.ModoPantalla = IBackgroundSkinBase.enModoPantalla.PantallaReportes

        ' Primer paso: Guardar los parametros de inicializacion
        _reporteModo = reporteModo
        ' These fields must be set before InicializarPantalla and InicializarControles. The header
        ' is chosen from _reporteModo, and the viewer source comes from _reportSlot.
        _reportSlot = reportSlot
        _strNombreDeReporte = strNombreDeReporte
        _dtFechaDeReporte = dtFechaDeReporte

        ' Inicializacion de la pantalla
        Me.InicializarPantalla()

        ' Segundo paso: Posicionamiento de controles en el formulario
        Me.InicializarControlesPosicion()

        ' Tercer paso: Inicializar los eventos que aun no estan ya inicializados
        Me.InicializarEventosDePantalla()

        ' Cuatro paso: Inicializacion de controles asociados a datos
        Me.InicializarControles()

        ' Cuatro paso: Inicializacion de campos tooltip y cambios de titulos
        Me.InicializarCamposTitulos()

        ' Quinto paso: Inicializacion de las condiciones de validacion
        Me.InicializarValidacion()

        ' Todo lo que este aca en adelante son eventos que se producen
        ' cuando el formulario ya es inicializado

        ' Cerrando el inicializador, ya seteado todas las propiedades, ponemos el flag de que esta inicializado
        Me.EsInitializado = True
        Me._Resize(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Inicializacion de pantalla, titulos, botones, colores de fondo
    ''' </summary>
    Private Sub InicializarPantalla()

        ' Detrminar si resulta actualizable o no
        Me.PermiteCambiarTamano = True

        ' Flag permite cerrar pantalla
        Me.PermiteCerrar = True

        ' Modalidad del pantallan dibujada sobre el formulario
        Me.PantallaBackgroundPaint = New BackgroundSkinPantellaStandard()

        ' Asignando el nombre de la pantalla en el titulo
        Select Case Me._reporteModo
            ' There is no Case Else, so a mode outside the enumeration leaves the header text and
            ' image unset.
            Case enReporteModo.ReporteAlarmas
                Me.Header = SoporteDeIdiomas.TomarTexto(20204)
                Me.HeaderImage = My.Resources.ReportesAlarmas_48x48

            Case enReporteModo.ReporteConsolidacionDeTesorerias
                Me.Header = SoporteDeIdiomas.TomarTexto(28200)
                Me.HeaderImage = My.Resources.ReportesApuntes_48x48

            Case enReporteModo.ReporteNotificaciones
                Me.Header = SoporteDeIdiomas.TomarTexto(52200)
                Me.HeaderImage = My.Resources.ReportesNotificaciones_48x48

            Case enReporteModo.ReporteTesoreria
                Me.Header = SoporteDeIdiomas.TomarTexto(36205)
                Me.HeaderImage = My.Resources.ReportesApuntes_48x48

            Case enReporteModo.ReporteEntidades
                Me.Header = SoporteDeIdiomas.TomarTexto(34208)
                Me.HeaderImage = My.Resources.ReportesEntidades_48x48

        End Select

        ' Boton de imprimir el reporte
        MyBase.SetButtonOpcion1Visible(True, My.Resources.ReportesImpimir_24x24, Nothing, SoporteDeIdiomas.TomarTexto(67000), Keys.F12)

        ' Boton de exportar el reporte a un archivo
        MyBase.SetButtonOpcion2Visible(True, My.Resources.ReportesExportarArchivo_24x24, Nothing, SoporteDeIdiomas.TomarTexto(67001), Keys.F11)

        ' Boton de enviar el reporte por email
        MyBase.SetButtonOpcion3Visible(True, My.Resources.ReportesEmail_24x24, Nothing, SoporteDeIdiomas.TomarTexto(67002), Keys.F9)

    End Sub

    ''' <summary>
    ''' Inicailizar la posicion de los controles dentro de la pantalla
    ''' </summary>
    Private Sub InicializarControlesPosicion()

        ' Declarando las variables que corresponde a las posiciones de los controles
        Dim iBarraDeTituloBottom As Integer = -1
        Dim iPantallaBorde As Integer = -1
        Dim iPantallaControlesIncrHorz As Integer = -1
        Dim iPantallaControlesIncrVert As Integer = -1
        Dim iPantallaControlesheight As Integer = -1

        iBarraDeTituloBottom = Me.PantallaBackgroundPaint.CabeceraLineaTope()
        iPantallaBorde = SchemaFuente.PantallaBorde
        iPantallaControlesIncrHorz = SchemaFuente.PantallaControlesIncrHorz
        iPantallaControlesIncrVert = SchemaFuente.CampoIncrementoVerticalConCabecera
        iPantallaControlesheight = SchemaFuente.BotoneHeight

        ' Determinar el tamano del alto del formulario
        Me.Height = Screen.PrimaryScreen.WorkingArea.Height - 100

        ' Determinar el tamano del ancho del formulario
        Me.Width = 900

        ' Botones de zoom
        btnZoomSubir.Top = iBarraDeTituloBottom + btnZoomSubir.Height * 0.3
        btnZoomSubir.Left = iPantallaBorde * 2

        btnZoomPantalla.Top = iBarraDeTituloBottom + btnZoomPantalla.Height * 0.3
        btnZoomPantalla.Left = btnZoomSubir.Left + btnZoomSubir.Width + iPantallaControlesIncrHorz

        btnZoomBajar.Top = iBarraDeTituloBottom + btnZoomBajar.Height * 0.3
        btnZoomBajar.Left = btnZoomPantalla.Left + btnZoomPantalla.Width + iPantallaControlesIncrHorz

        ' Posiciones del report view
        Me.rvActualReporte.Top = btnZoomBajar.Top + btnZoomBajar.Height * 1.3
        Me.rvActualReporte.Left = iPantallaBorde * 2
        ' The left margin is two borders, and the width subtracts four, so the right margin also
        ' equals two borders. _Resize uses the same formula.
        Me.rvActualReporte.Width = Me.Width - iPantallaBorde * 4

        ' Visibilidades de los controles
        Me.rvActualReporte.Enabled = True

        ' Tamano minimo apropiado
        Me.MinimumSize = New Drawing.Size(350, 350)
    End Sub

    ''' <summary>
    ''' Cargar titulos y tooltips
    ''' </summary>
    Private Sub InicializarCamposTitulos()
        '' Campo zoom subir
        MyBase.ttBase.SetToolTip(btnZoomSubir, SoporteDeIdiomas.TomarTexto(67003) + " (+)")
        '' Campo zoom esttandard de visualizacion
        MyBase.ttBase.SetToolTip(btnZoomPantalla, SoporteDeIdiomas.TomarTexto(67005) + " (a)")
        '' Campo zoom baja
        MyBase.ttBase.SetToolTip(btnZoomBajar, SoporteDeIdiomas.TomarTexto(67004) + " (-)")
    End Sub

    ''' <summary>
    ''' Inicializar la condiciones de validacion grafica
    ''' </summary>
    Private Sub InicializarValidacion()

        ' Validacion de grilla de controles asociada al modo de lta de la pantalla
        If (Me.ModoPantalla <> IBackgroundSkinBase.enModoPantalla.PantallaReportes) Then

        End If

    End Sub

    ''' <summary>
    ''' Inicializacion de los manejadores de eventos de la pantalla y sus componentes
    ''' </summary>
    Private Sub InicializarEventosDePantalla()

        ' Agregando los manejadores de eventos de la pantalla
        AddHandler Me.Resize, AddressOf Me._Resize
        ' KeyPreview is set in the designer, so this form-level handler sees keys before the
        ' focused child control does.
        AddHandler KeyDown, AddressOf _KeyDown

        ' Agregando los manejadores de eventos de la pantalla
        AddHandler rvActualReporte.KeyDown, AddressOf _KeyDown

        AddHandler btnZoomSubir.OnButtonClicked, AddressOf Me._btnZoomSubirOnButtonClicked
        AddHandler btnZoomPantalla.OnButtonClicked, AddressOf Me._btnZoomPantallaOnButtonClicked
        AddHandler btnZoomBajar.OnButtonClicked, AddressOf Me._btnZoomBajarOnButtonClicked

    End Sub

    ''' <summary>
    ''' Iniciaizacion de controles, grillas, combos, listsboxes, datasources
    ''' </summary>
    Private Sub InicializarControles()
        ' Inicializar criterio de control varios
        InicializarVarias()

        ' Inicializar el report view control
        InicializarReportView()

    End Sub

    ''' <summary>
    ''' Iniciacion de las variables menores
    ''' </summary>
    Private Sub InicializarVarias()

    End Sub

    ''' <summary>
    ''' Inicialziaciones de los datos, modo, enlaces, datasources y dataviews
    ''' del report view
    ''' </summary>
    Private Sub InicializarReportView()
        Me.rvActualReporte.Source = _reportSlot
        Me.rvActualReporte.Show()
    End Sub

#End Region ' Constructores


#Region " Manejadores de eventos "

    ''' <summary>
    ''' Eventos de redimensionamiento de ventana
    ''' </summary>
    Private Sub _Resize(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Posicion borde
        Dim iPantallaBorde As Integer = -1
        Dim iPantallaControlesheight As Integer = -1

        ' EsInitializado becomes True only at the end of the constructor, so resizes made during
        ' construction are ignored here. The constructor then calls this once for the viewer height.
        If MyBase.EsInitializado Then
            iPantallaBorde = SchemaFuente.PantallaBorde
            iPantallaControlesheight = SchemaFuente.BotoneHeight

            'Tamano del report view
            rvActualReporte.Width = Me.Width - iPantallaBorde * 4
            ' This leaves room below the viewer for one button height plus three borders. For
            ' example, a height of 900 with Top 150, BotoneHeight 30 and PantallaBorde 10 gives
            ' 900 - (150 + 30 + 30) = 690.
            rvActualReporte.Height = Me.Height - (rvActualReporte.Top + iPantallaControlesheight + iPantallaBorde * 3)
        End If

    End Sub

    ''' <summary>
    ''' Evendo de key down de la pantalla y del control de reporte
    ''' </summary>
    Private Sub _KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        'Tratamiento de teclas de funcion
        If Me.EsInitializado Then

            If e.Modifiers = Keys.None Then
                Select Case e.KeyCode
                    ' These keys match the shortcuts given to the option buttons in
                    ' InicializarPantalla: F12 prints, F11 exports and F9 sends by e-mail. Keep
                    ' both places in step.
                    Case Keys.F12
                        Me.ManejarReporteImpimir()
                    Case Keys.F11
                        Me.ManejarReporteExportarArchivo()
                    Case Keys.F9
                        Me.ManejarReporteEmail()
                    Case Keys.Escape
                        Me._OnEscape()
                    Case Keys.Add, Keys.Oemplus
                        ZoomSubir()
                    Case Keys.Subtract, Keys.OemMinus
                        ZoomBajar()
                    ' Plain A, with no modifier, switches to the best-fit zoom that the "(a)"
                    ' tooltip advertises.
                    Case Keys.A
                        ZoomPantalla()
                    Case Else
                End Select
            End If

            If e.Modifiers = Keys.Control Or e.Modifiers = Keys.ControlKey Then
                Select Case e.KeyCode
                    Case Keys.P
                        Me.ManejarReporteImpimir()
                    Case Keys.Add, Keys.Oemplus
                        ' Ctrl with plus or minus uses the same factor of 1.1 as ZoomSubir and
                        ' ZoomBajar.
                        Me.rvActualReporte.SetNewZoom(New Zoom(Me.rvActualReporte.Zoom.Scale * 1.1))
                    Case Keys.Subtract, Keys.OemMinus
                        Me.rvActualReporte.SetNewZoom(New Zoom(Me.rvActualReporte.Zoom.Scale / 1.1))
                    Case Else
                End Select
            End If

        End If

        ' This block runs whether or not the form is initialised. It applies only while the report
        ' viewer has the focus.
        If Me.ActiveControl Is rvActualReporte Then
            If e.KeyCode = Keys.Tab Then
                If e.Modifiers = Keys.None Then
                    ' Tab moves forward and Shift+Tab moves backward, over tab stops only,
                    ' wrapping at the ends. This way focus can leave the viewer instead of staying
                    ' inside it.
                    Me.SelectNextControl(rvActualReporte, True, True, False, True)
                    e.Handled = True
                ElseIf e.Modifiers = Keys.Shift Or e.Modifiers = Keys.ShiftKey Then
                    Me.SelectNextControl(rvActualReporte, False, True, False, True)
                    e.Handled = True
                End If
            ElseIf e.Modifiers = Keys.Alt And e.KeyCode = Keys.F4 Then
                ' Alt+F4 inside the viewer goes through the same path as Escape.
                Me._OnEscape()
                e.Handled = True
            ElseIf ((e.Modifiers = Keys.Control Or e.Modifiers = Keys.ControlKey) And (e.KeyCode = Keys.End Or e.KeyCode = Keys.Home)) Or _
                 (e.Modifiers = Keys.None And (e.KeyCode = Keys.PageUp Or e.KeyCode = Keys.PageDown)) Then
                ' bloquear keys
            Else
                ' Any other key pressed with a modifier is marked handled so the viewer does not
                ' act on it. Plain keys, Ctrl+Home/End and plain PageUp/PageDown leave Handled
                ' unchanged and still reach the viewer.
                e.Handled = e.Modifiers > 0
            End If
        End If

    End Sub

    ''' <summary>
    ''' Actualizo el zoo del report view control
    ''' </summary>
    Private Sub _btnZoomSubirOnButtonClicked(ByVal sender As GTBoton)

        Me.ZoomSubir()

    End Sub

    ''' <summary>
    ''' Actualizo el zoo del report view control
    ''' </summary>
    Private Sub _btnZoomPantallaOnButtonClicked(ByVal sender As GTBoton)

        Me.ZoomPantalla()

    End Sub

    ''' <summary>
    ''' Actualizo el zoo del report view control
    ''' </summary>
    Private Sub _btnZoomBajarOnButtonClicked(ByVal sender As GTBoton)

        Me.ZoomBajar()

    End Sub

    ''' <summary>
    ''' Actualiza el estado de control de zoo el report view control
    ''' </summary>
    Private Sub ZoomSubir()

        ' The limit is checked before multiplying, so the scale can pass 10 by up to one step. For
        ' example, 9.94 rounds to 9.9, and 9.94 × 1.1 = 10.93. The next press is then refused.
        If Math.Round(Me.rvActualReporte.Zoom.Scale, 1) < 10 Then

            '' Actualizo el zoom del reporte
            Me.rvActualReporte.SetNewZoom(New Zoom(Me.rvActualReporte.Zoom.Scale * 1.1))

            ' Both buttons are re-evaluated after every change, so each one greys out at its limit
            ' and comes back after a step the other way.
            btnZoomSubir.Enabled = (Math.Round(Me.rvActualReporte.Zoom.Scale, 1) < 10)
            btnZoomBajar.Enabled = (Math.Round(Me.rvActualReporte.Zoom.Scale, 2) > 0.1)
        End If

    End Sub

    ''' <summary>
    ''' Actualiza el estado de control de zoo el report view control
    ''' </summary>
    Private Sub ZoomPantalla()
        Me.rvActualReporte.SetNewZoom(New Zoom(ZoomMode.FitBest))

        ' FitBest can land on any scale, so both buttons are recomputed from the resulting value.
        btnZoomSubir.Enabled = (Math.Round(Me.rvActualReporte.Zoom.Scale, 1) < 10)
        btnZoomBajar.Enabled = (Math.Round(Me.rvActualReporte.Zoom.Scale, 2) > 0.1)
    End Sub

    ''' <summary>
    ''' Actualiza el estado de control de zoo el report view control
    ''' </summary>
    Private Sub ZoomBajar()

        ' Rounding to two decimals sets the floor. For example, 0.104 rounds to 0.10, which is not
        ' above 0.1, so the zoom stops. 0.106 rounds to 0.11 and is divided once more, to about
        ' 0.096.
        If Math.Round(Me.rvActualReporte.Zoom.Scale, 2) > 0.1 Then

            ' Actualizo el zoom del reporte
            Me.rvActualReporte.SetNewZoom(New Zoom(Me.rvActualReporte.Zoom.Scale / 1.1))

            btnZoomSubir.Enabled = (Math.Round(Me.rvActualReporte.Zoom.Scale, 1) < 10)
            btnZoomBajar.Enabled = (Math.Round(Me.rvActualReporte.Zoom.Scale, 2) > 0.1)
        End If

    End Sub

    ''' <summary>
    ''' En la opcion de emial enviar el email
    ''' </summary>
    ''' <param name="iNroDeOpcion">Numero de la opcion seleccionada</param>
    Protected Overrides Sub OpcionSelected(ByVal iNroDeOpcion As Integer)

        ' Dependiendo del parametro se manejaran las posibles opciones
        Select Case iNroDeOpcion
            ' Option numbers follow the SetButtonOpcionNVisible calls: 1 prints, 2 exports to a
            ' file and 3 sends by e-mail. Any other number does nothing.
            Case 1
                Me.ManejarReporteImpimir()
            Case 2
                Me.ManejarReporteExportarArchivo()
            Case 3
                ' Enviar e-mail
                Me.ManejarReporteEmail()
        End Select

    End Sub

    ''' <summary>
    ''' Impirmir la seleccione actual
    ''' </summary>
    Private Sub ManejarReporteImpimir()
        rvActualReporte.PrintReport()
    End Sub

    ''' <summary>
    ''' Exportar a un archivo la seleccione actual
    ''' </summary>
    Private Sub ManejarReporteExportarArchivo()
        ' Exportando el reporte
        Me.ExportarReporte()
    End Sub

    ''' <summary>
    ''' Enviar reporte por email
    ''' </summary>
    Private Sub ManejarReporteEmail()
        Dim frmEmailEnviarPantalla As frmEmailEnviar = Nothing
        Dim streamReporte As System.IO.Stream = Nothing
        Dim dicReporteStream As Dictionary(Of String, System.IO.Stream) = Nothing
        Dim strMensajeError As String
        Dim strNombreDeArchivoCompleto As String = String.Empty
        Dim frmEspera As frmEspera = Nothing
        Dim colectorDeReportes As ThreadColectarReportesParaEmail = Nothing
        Dim threadExportarAEmail As Threading.Thread = Nothing

        strMensajeError = String.Empty

        ' Validar enviar email
        If (Not RalvoNia.SoporteEmail.ValidarEnviarEmail _
            (AlroVio.SistemaPreferencias.UsuarioConectado.Usuario, strMensajeError)) Then
            ' When sending is not allowed for the connected user, the reason is shown and the
            ' method returns before any export work starts.
            AyudaPantalla.MostrarMensajeModal(Me, Me.Header, strMensajeError, _
                                              frmMsgBox.enMsgBoxTipo.Advertencia, _
                                              frmMsgBox.enMsgBoxBotones.OK, _
                                              String.Empty, String.Empty, String.Empty)
            Return
        End If

        ' Crear el nombre del reporte donde se va a
        ' generar un archivo temporario
        strNombreDeArchivoCompleto = Me._strNombreDeReporte.Replace(Space(1), String.Empty) & "_" & _
                                     Me._dtFechaDeReporte.Year.ToString() & _
                                     Format(Me._dtFechaDeReporte.Month, "#00") & _
                                     Format(Me._dtFechaDeReporte.Day, "#00") & "_" & _
                                     Format(Me._dtFechaDeReporte.Hour, "#00") & _
                                     Format(Me._dtFechaDeReporte.Minute, "#00")
        Try
            ' Creando pantalla de espera
            frmEspera = AyudaPantalla.CrearMensajeEspera(Me, SoporteDeIdiomas.TomarTexto(66009))

            ' Inicializado el thread colector de reportes
            colectorDeReportes = New ThreadColectarReportesParaEmail(frmEspera, strNombreDeArchivoCompleto, _reportSlot)

            'Thread threadExportarAEmail
            threadExportarAEmail = New Threading.Thread(AddressOf colectorDeReportes.IniciarThread)
            ' The thread starts before the modal wait form is shown. The exports then run off the
            ' UI thread while the wait dialog keeps the window responsive.
            threadExportarAEmail.Start()

            ' ShowDialog blocks this thread until the wait form closes. BaseThreadExitoso,
            ' MsjError and ReporteStream are read only after it returns, so they must be final by
            ' the time the wait form closes. The wait form is handed to the collector in its
            ' constructor.
            frmEspera.ShowDialog(Me)

            ' ReporteStream is read only on success. After a failure the dictionary may hold only
            ' the formats exported before the exception, and it is not passed on.
            If colectorDeReportes.BaseThreadExitoso Then
                dicReporteStream = colectorDeReportes.ReporteStream
            Else
                ' Two line breaks separate the detail text from the fixed message 67603 that it is
                ' inserted into.
                strMensajeError = Environment.NewLine & Environment.NewLine & _
                                  colectorDeReportes.MsjError
                AyudaPantalla.MostrarMensajeModal(Me, Me.Header, _
                                                  SoporteDeIdiomas.TomarTextoConArgs(67603, strMensajeError), _
                                                  frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, _
                                                  String.Empty, String.Empty, String.Empty)
                ' Return inside Try still runs the Finally block, so the wait form is disposed on
                ' every exit path.
                Return
            End If

        Catch ex As Exception
            strMensajeError = Environment.NewLine & Environment.NewLine & _
                              TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            AyudaPantalla.MostrarMensajeModal(Me, Me.Header, _
                                              SoporteDeIdiomas.TomarTextoConArgs(67603, strMensajeError), _
                                              frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, _
                                              String.Empty, String.Empty, String.Empty)
            Return

        Finally
            ' Liberando los recursos del hilo
            colectorDeReportes = Nothing
            threadExportarAEmail = Nothing

            ' Disposing del formulario
            If frmEspera IsNot Nothing Then
                ' A failure while disposing the wait form is swallowed, so that it cannot stop the
                ' e-mail screen from opening once the streams were collected.
                Try
                    frmEspera.Dispose()
                    frmEspera = Nothing
                Catch
                End Try
            End If

        End Try

        ' Creando antes de mostrar el dietalle del nuevo proceso
        frmEmailEnviarPantalla = New frmEmailEnviar(dicReporteStream)

        ' Mostrar modal detalle
        frmEmailEnviarPantalla.ShowDialog(Me)

        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
        ' explicitly here.
        frmEmailEnviarPantalla.Dispose()
    End Sub

    Private Sub ExportarReporte()
        Dim saveFileDialog1 As SaveFileDialog = Nothing
        Dim strNombreDeArchivoCompleto As String = String.Empty

        ' Configuracion de dialog
        saveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        saveFileDialog1.AddExtension = True
        saveFileDialog1.DereferenceLinks = True
        saveFileDialog1.ShowHelp = False
        ' The dialog's own overwrite prompt is off because VerificarSiElArchivoExiste asks
        ' instead, with the application's message box.
        saveFileDialog1.OverwritePrompt = False
        saveFileDialog1.SupportMultiDottedExtensions = True
        saveFileDialog1.ValidateNames = True

        saveFileDialog1.Filter = SoporteDeIdiomas.TomarTexto(10803) & _
                                 " (*.pdf)|*.pdf|" & _
                                 SoporteDeIdiomas.TomarTexto(10804) & _
                                 " (*.rtf)|*.rtf|" & _
                                 SoporteDeIdiomas.TomarTexto(10805) & _
                                 " (*.xls)|*.xls|" & _
                                 SoporteDeIdiomas.TomarTexto(10811) & _
                                 " (*.html)|*.html"

        saveFileDialog1.FilterIndex = 0
        ' This uses the same pattern as the e-mail attachment names, so a saved file and a mailed
        ' file share one base name. AddExtension appends the extension of the chosen filter.
        saveFileDialog1.FileName = Me._strNombreDeReporte.Replace(Space(1), String.Empty) & "_" & _
                                   Me._dtFechaDeReporte.Year.ToString() & _
                                   Format(Me._dtFechaDeReporte.Month, "#00") & _
                                   Format(Me._dtFechaDeReporte.Day, "#00") & "_" & _
                                   Format(Me._dtFechaDeReporte.Hour, "#00") & _
                                   Format(Me._dtFechaDeReporte.Minute, "#00")
        saveFileDialog1.CheckFileExists = False
        saveFileDialog1.CheckPathExists = True
        saveFileDialog1.FilterIndex = 0

        ' Each ManejarReporteExportar method reports its own export errors with a message.
        ' Anything else raised inside this block ends silently in the empty Catch.
        Try
            ' Mostrar el dialogo, verificar el DialogResult.OK y el nombre del archivo
            If (saveFileDialog1.ShowDialog(Me) = DialogResult.OK AndAlso saveFileDialog1.FileName.Trim.Length > 0) Then

                ' Obteniendo el nombre /path del archivo
                strNombreDeArchivoCompleto = saveFileDialog1.FileName.Trim

                ' Verificar si el archivo existe
                If (Not Me.VerificarSiElArchivoExiste(strNombreDeArchivoCompleto)) Then
                    ' If the user declines to overwrite, the method returns before any export, so
                    ' the existing file stays untouched.
                    Return
                End If

                ' Verificando tipo de archivo a ser exportado PDF, RTF, excel o HTML
                Select Case System.IO.Path.GetExtension(strNombreDeArchivoCompleto).ToLowerInvariant()
                    Case ".pdf"
                        Me.ManejarReporteExportarPDF(strNombreDeArchivoCompleto)

                    Case ".rtf"
                        Me.ManejarReporteExportarRTF(strNombreDeArchivoCompleto)

                    Case ".xls"
                        Me.ManejarReporteExportarExcel(strNombreDeArchivoCompleto)

                    Case ".html"
                        Me.ManejarReporteExportarHTML(strNombreDeArchivoCompleto)

                End Select

            End If

        Catch

        End Try

    End Sub

#Region " Manejando Archivos "

    ''' <summary>
    ''' Verficar si el archivo existe y si se sobreescribe o no
    ''' </summary>
    Private Function VerificarSiElArchivoExiste(ByVal strNombreDeArchivo As String) As Boolean
        Dim bSobreescribirArchivo As Boolean = False
        Dim resultado As enResultadoDePantalla = enResultadoDePantalla.Nada

        ' Determina si el archivo existe o no
        ' Verificar si el archivo existe
        If System.IO.File.Exists(strNombreDeArchivo) Then
            ' El archivo existe, preguntar si desea eliminar
            resultado = AyudaPantalla.MostrarMensajeModal(Me, Me.Header, _
                                                          SoporteDeIdiomas.TomarTextoConArgs(16018, strNombreDeArchivo), _
                                                          frmMsgBox.enMsgBoxTipo.Pregunta, frmMsgBox.enMsgBoxBotones.SiNo, _
                                                          String.Empty, String.Empty, String.Empty)
            ' Only an explicit Si allows the overwrite. Any other result counts as No, and nothing
            ' is written.
            bSobreescribirArchivo = (resultado = enResultadoDePantalla.Si)

        Else
            ' El archivo no existe, se puede sobreescribir
            bSobreescribirArchivo = True

        End If

        Return bSobreescribirArchivo
    End Function

    ''' <summary>
    ''' Exporta el reporte en PDF
    ''' </summary>
    Private Sub ManejarReporteExportarPDF(ByVal strNombreDeArchivo As String)
        Dim strMensajeError As String = String.Empty


        Try
            ' Exportando el reporte a PDF
            Dim filter As PerpetuumSoft.Reporting.Export.Pdf.PdfExportFilter = _
                New PerpetuumSoft.Reporting.Export.Pdf.PdfExportFilter()
            ' With KeepOriginalImageResolutionAndQuality off, ImageQuality and ImageResolution
            ' apply. These values equal those in ManejarReporteColectarPDF, so the saved PDF and
            ' the mailed PDF come out alike.
            filter.KeepOriginalImageResolutionAndQuality = False
            filter.ImageQuality = 100
            filter.ImageResolution = 200
            filter.Export(Me._reportSlot.Document, strNombreDeArchivo, False)

        Catch ex As Exception
            strMensajeError = Environment.NewLine & Environment.NewLine & _
                              TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            AyudaPantalla.MostrarMensajeModal(Me, Me.Header, _
                                              SoporteDeIdiomas.TomarTextoConArgs(67600, strNombreDeArchivo, strMensajeError), _
                                              frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, _
                                              String.Empty, String.Empty, String.Empty)
        End Try

    End Sub

    ''' <summary>
    ''' Exporta el reporte en RTF
    ''' </summary>
    Private Sub ManejarReporteExportarRTF(ByVal strNombreDeArchivo As String)
        Dim strMensajeError As String = String.Empty

        Try
            ' Exportando el reporte a RTF
            Dim filter As PerpetuumSoft.Reporting.Export.Rtf.RtfExportFilter = New PerpetuumSoft.Reporting.Export.Rtf.RtfExportFilter()
            filter.Export(Me._reportSlot.Document, strNombreDeArchivo, False)

        Catch ex As Exception
            strMensajeError = Environment.NewLine & Environment.NewLine & _
                              TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            AyudaPantalla.MostrarMensajeModal(Me, Me.Header, _
                                              SoporteDeIdiomas.TomarTextoConArgs(67600, strNombreDeArchivo, strMensajeError), _
                                              frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, _
                                              String.Empty, String.Empty, String.Empty)
        End Try

    End Sub

    ''' <summary>
    ''' Exporta el reporte en Excel
    ''' </summary>
    Private Sub ManejarReporteExportarExcel(ByVal strNombreDeArchivo As String)
        Dim strMensajeError As String = String.Empty

        Try
            ' Exportando el reporte a Excel
            Dim filter As PerpetuumSoft.Reporting.Export.Excel.ExcelExportFilter = New PerpetuumSoft.Reporting.Export.Excel.ExcelExportFilter()
            filter.Export(Me._reportSlot.Document, strNombreDeArchivo, False)

        Catch ex As Exception
            strMensajeError = Environment.NewLine & Environment.NewLine & _
                              TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            AyudaPantalla.MostrarMensajeModal(Me, Me.Header, _
                                              SoporteDeIdiomas.TomarTextoConArgs(67600, strNombreDeArchivo, strMensajeError), _
                                              frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, _
                                              String.Empty, String.Empty, String.Empty)
        End Try

    End Sub

    ''' <summary>
    ''' Exporta el reporte en Html
    ''' </summary>
    Private Sub ManejarReporteExportarHTML(ByVal strNombreDeArchivo As String)
        Dim strMensajeError As String = String.Empty

        Try
            ' Exportando el reporte a HTML
            Dim filter As PerpetuumSoft.Reporting.Export.Html.HtmlExportFilter = New PerpetuumSoft.Reporting.Export.Html.HtmlExportFilter()
            ' These image settings equal those in ManejarReporteColectarHTML, so the saved HTML
            ' and the mailed HTML come out alike.
            filter.ImagesFormat = PerpetuumSoft.Reporting.Export.Html.ImagesFormat.Gif
            filter.ImagesResolution = 200

            filter.Export(Me._reportSlot.Document, strNombreDeArchivo, False)

        Catch ex As Exception
            strMensajeError = Environment.NewLine & Environment.NewLine & _
                              TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            AyudaPantalla.MostrarMensajeModal(Me, Me.Header, _
                                              SoporteDeIdiomas.TomarTextoConArgs(67600, strNombreDeArchivo, strMensajeError), _
                                              frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, _
                                              String.Empty, String.Empty, String.Empty)
        End Try

    End Sub

#End Region ' Manejando Archivos

#Region " Thread de enviar mails "

    ''' <summary>
    ''' Hilo que colecta los reportes en paralelo al thread
    ''' </summary>
    Private Class ThreadColectarReportesParaEmail
        Inherits BaseThread

        ' Private members
        Private _frmEspera As frmEspera = Nothing
        Private _strNombreDeArchivo As String = String.Empty
        Private _reportSlot As ReportSlot = Nothing
        Private _dicReporteStream As Dictionary(Of String, System.IO.Stream) = Nothing

        ''' <summary>
        ''' Contructor de la clase
        ''' </summary>
        Public Sub New(ByVal frmEspera As frmEspera, ByVal strNombreDeArchivo As String, ByVal reportSlot As ReportSlot)
            MyBase.New()

            ' Inicializando el valor de modo espera
            _frmEspera = frmEspera
            _strNombreDeArchivo = strNombreDeArchivo
            _reportSlot = reportSlot
        End Sub

        ''' <summary>
        ''' Manejador de la colecta de reportes
        ''' </summary>
        Private Sub ManejarColectartReportesParaEmail()
            Dim streamReporte As System.IO.Stream = Nothing

            Try

                ' Colectar los exportes PDF, RTF, Excel y HTML
                _dicReporteStream = New Dictionary(Of String, System.IO.Stream)

                ' Exportar PDF
                streamReporte = Me.ManejarReporteColectarPDF()
                ' The four keys differ only in extension, so Add never meets a duplicate key. An
                ' exception in any exporter skips the remaining Adds and lands in the Catch below.
                _dicReporteStream.Add(Me._strNombreDeArchivo & ".pdf", streamReporte)

                ' Exportar Rtf
                streamReporte = Me.ManejarReporteColectarRTF()
                _dicReporteStream.Add(Me._strNombreDeArchivo & ".rtf", streamReporte)

                ' Exportar Excel
                streamReporte = Me.ManejarReporteColectarExcel()
                _dicReporteStream.Add(Me._strNombreDeArchivo & ".xls", streamReporte)

                ' Exportar HTML
                streamReporte = Me.ManejarReporteColectarHTML()
                _dicReporteStream.Add(Me._strNombreDeArchivo & ".html", streamReporte)

                ' The flag is set only after all four formats were added. A partial collection
                ' always leaves it False.
                MyBase.BaseThreadExitoso = True

            Catch ex As Exception
                MyBase.BaseThreadExitoso = False
                MyBase.MsjError = TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Colecta el reporte en PDF en un stream
        ''' </summary>
        Private Function ManejarReporteColectarPDF() As System.IO.Stream
            Dim streamExportado As System.IO.MemoryStream = Nothing
            Dim strMensajeError As String = String.Empty

            ' Creacion del filtro de exportacion
            Dim filter As PerpetuumSoft.Reporting.Export.Pdf.PdfExportFilter = _
                New PerpetuumSoft.Reporting.Export.Pdf.PdfExportFilter()

            ' These are the same PDF settings as ManejarReporteExportarPDF. Keep the two in step
            ' so the e-mailed copy matches the one saved to disk.
            filter.KeepOriginalImageResolutionAndQuality = False
            filter.ImageQuality = 100
            filter.ImageResolution = 200

            ' Exportando el reporte a un MemoryStream
            streamExportado = New MemoryStream()
            ' The MemoryStream is returned open. This class never disposes it; it goes into the
            ' dictionary that is passed to frmEmailEnviar.
            filter.Export(Me._reportSlot.Document, streamExportado)

            Return streamExportado
        End Function

        ''' <summary>
        ''' Colecta el reporte en RTF en un stream
        ''' </summary>
        Private Function ManejarReporteColectarRTF() As System.IO.Stream
            Dim streamExportado As System.IO.MemoryStream = Nothing
            Dim strMensajeError As String = String.Empty

            ' Creacion del filtro de exportacion
            Dim filter As PerpetuumSoft.Reporting.Export.Rtf.RtfExportFilter = _
                New PerpetuumSoft.Reporting.Export.Rtf.RtfExportFilter()

            ' Exportando el reporte a un MemoryStream
            streamExportado = New MemoryStream()
            filter.Export(Me._reportSlot.Document, streamExportado)

            Return streamExportado
        End Function

        ''' <summary>
        ''' Colecta el reporte en Excel en un stream
        ''' </summary>
        Private Function ManejarReporteColectarExcel() As System.IO.Stream
            Dim streamExportado As System.IO.MemoryStream = Nothing
            Dim strMensajeError As String = String.Empty

            ' Creacion del filtro de exportacion
            Dim filter As PerpetuumSoft.Reporting.Export.Excel.ExcelExportFilter = _
                New PerpetuumSoft.Reporting.Export.Excel.ExcelExportFilter()

            ' Exportando el reporte a un MemoryStream
            streamExportado = New MemoryStream()
            filter.Export(Me._reportSlot.Document, streamExportado)

            Return streamExportado
        End Function

        ''' <summary>
        ''' Colecta el reporte en HTML en un stream
        ''' </summary>
        Private Function ManejarReporteColectarHTML() As System.IO.Stream
            Dim streamExportado As System.IO.MemoryStream = Nothing
            Dim strMensajeError As String = String.Empty

            ' Creacion del filtro de exportacion
            Dim filter As PerpetuumSoft.Reporting.Export.Html.HtmlExportFilter = _
                New PerpetuumSoft.Reporting.Export.Html.HtmlExportFilter()

            filter.ImagesFormat = PerpetuumSoft.Reporting.Export.Html.ImagesFormat.Gif
            filter.ImagesResolution = 200

            ' Exportando el reporte a un MemoryStream
            streamExportado = New MemoryStream()
            filter.Export(Me._reportSlot.Document, streamExportado)

            Return streamExportado
        End Function

        ''' <summary>
        ''' Diccionario con los reportes colectados por nombre de archivo
        ''' </summary>
        Public ReadOnly Property ReporteStream() As Dictionary(Of String, System.IO.Stream)
            Get
                ' This is Nothing until a collection has run. After a failure it may hold only
                ' some of the formats.
                Return _dicReporteStream
            End Get
        End Property

        ''' <summary>
        ''' Entrada del hilo: colecta el reporte en los cuatro formatos con
        ''' ManejarColectartReportesParaEmail, que deja el resultado (o el mensaje de error) en
        ''' BaseThread, y cierra la pantalla de espera.
        ''' </summary>
        Public Overrides Sub IniciarThread()
            MyBase.BaseThreadCorriendo = True
            ManejarColectartReportesParaEmail()
            MyBase.BaseThreadCorriendo = False

            ' La pantalla de espera se cierra en su propio hilo. Si aun no se ha mostrado, MataMe
            ' solo deja la marca de cierre y la pantalla se cierra al mostrarse.
            _frmEspera.MataMe(Me, EventArgs.Empty)
        End Sub

    End Class

#End Region ' Thread de enviar mails


#End Region ' Manejadores de eventos

#Region " Overrides "

    ''' <summary>
    ''' Implementar la validaciones asociada a cada conjunto de datos
    ''' </summary>
    Protected Overrides Function Validar() As Boolean
        ' This screen edits no data, so validation always succeeds.
        Dim bResultado As Boolean = True

        ' Ok de la validacion
        bResultado = True

        ' Retornar el resultado de la validacion
        Return bResultado

    End Function

    ''' <summary>
    ''' Realizar la alta
    ''' </summary>
    Protected Overrides Function Aceptar() As Boolean
        ' Nothing is saved from this screen. Aceptar always returns True.
        Dim bResultado As Boolean = True

        ' Ok de la validacion
        bResultado = True

        ' Retornar el resultado de la validacion
        Return bResultado
    End Function

#End Region ' Overrides

End Class ' frmReporteVistaPrevia
