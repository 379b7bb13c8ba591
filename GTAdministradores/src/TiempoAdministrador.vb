Imports AlroVio.SistemaPreferencias
Imports MitaVo.SoporteDeIdiomas
Imports AlroVio
Imports ElviLin.frmMsgBox
Imports RalvoNia.AyudaVarios
Imports RalvoNia
Imports TelsaTra.AyudaBD
Imports ElviLin.AyudaPantalla
Imports ElviLin
Imports GTAccesoCapaDatosSoporte.SoporteEmpresas
Imports GTAccesoCapaDatosSoporte
Imports CysaTo.HelperClasses
Imports System.Threading
Imports RalvoNia.PeriodoInfo


Public Class TiempoAdministrador

  Public Event OnCDS(ByVal cds As enCDS, ByVal data As Object)

#Region " Miembros "

  ''' <summary>
  ''' A Windows Forms timer raises Tick on the UI thread, so OnCDS handlers and the dialogs shown
  ''' here run on that thread.
  ''' </summary>
  Private _tmrTiempoControl As System.Windows.Forms.Timer = Nothing
  Private _bTiempoControlActivo As Boolean = False
  Private _dtUltimoTiempoControl As Date = Nothing

  Private _frmApp As Form = Nothing

  Private _bEsperaPlugInPantallaCerrar As Boolean = False
  Private _bPlugInPantallaAbierta As Boolean = False

#End Region

#Region " Miembros Thread "
  Private Class ThreadLlevarEmpresaPeriodos
    Inherits BaseThread

    Private _frmEspera As frmEspera = Nothing
    Private _iIDEmpresa As Integer = -1
    Private _iIDUsuario As Integer = -1

    Private _dtFechaPeriodoInicialEmpressa As Date = Nothing
    Private _dtFechaPrimerPeriodoPrimerDia As Date = Nothing
    Private _dtFechaUltimoPeriodoUltimoDia As Date = Nothing
    Private _bMantenerLogsParaEliminados As Boolean = False
    Private _bMantenerLogsParaApuntes As Boolean = False
    Private _bMantenerLogsParaPlans As Boolean = False
    Private _bMantenerLogsDiaNoLaborables As Boolean = False

    Public Sub New(ByVal frmEspera As frmEspera, ByVal iIDEmpresa As Integer, ByVal iIDUsuario As Integer, ByVal dtFechaPeriodoInicialEmpressa As Date, ByVal dtFechaPrimerPeriodoPrimerDia As Date, ByVal dtFechaUltimoPeriodoUltimoDia As Date, ByVal bMantenerLogsParaEliminados As Boolean, ByVal bMantenerLogsParaApuntes As Boolean, ByVal bMantenerLogsParaPlans As Boolean, ByVal bMantenerLogsDiaNoLaborables As Boolean)
      MyBase.New()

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
    ''' Thread entry: moves the company's periods on with the values taken in the constructor,
    ''' leaves the result (or the error text) in BaseThread and then closes the waiting dialog,
    ''' which ends the ShowDialog in LlevarEmpresaPeriodos.
    ''' </summary>
    Public Overrides Sub IniciarThread()
      MyBase.EjecutarTarea(Sub() SoporteEmpresas.ReposicionarEmpresaPeriodInicial(_iIDEmpresa, _iIDUsuario, _dtFechaPeriodoInicialEmpressa, _dtFechaPrimerPeriodoPrimerDia, _dtFechaUltimoPeriodoUltimoDia, _bMantenerLogsParaEliminados, _bMantenerLogsParaApuntes, _bMantenerLogsParaPlans, _bMantenerLogsDiaNoLaborables))

      ' While the dialog is not shown yet, MataMe only marks it, and it closes as soon as it
      ' appears.
      _frmEspera.MataMe(Me, EventArgs.Empty)
    End Sub

  End Class

#End Region

#Region " Constructor "

  Public Sub New(ByVal frmApp As Form)
    _frmApp = frmApp
    InicializarTimer()
    InicializarEventosDeControles()
  End Sub

#End Region

#Region " Inicializadores de miembros "

  Private Sub InicializarTimer()
    _tmrTiempoControl = New System.Windows.Forms.Timer
    ' 1800000 ms is the longest gap between checks, 30 minutes.
    _tmrTiempoControl.Interval = 1800000
    _tmrTiempoControl.Stop()
  End Sub

  Private Sub InicializarEventosDeControles()
    AddHandler _tmrTiempoControl.Tick, AddressOf _Elapsed
  End Sub

  Private Sub InicializarVarias()
    _dtUltimoTiempoControl = Now
  End Sub

#End Region

#Region " Cds Handlers "

  Public Sub _CDS(ByVal cds As enCDS, ByVal data As Object)

    Select Case cds
      Case enCDS.NotifyPlugInPantallaAbierta
        _CDSActPlugInPantallaAbierta(data)

    End Select

  End Sub

  Private Sub _CDSActPlugInPantallaAbierta(ByVal data As Object)
    ' data must be convertible to Boolean, or CBool throws.
    Dim bPlugInPantallaAbierta As Boolean = CBool(data)

    _bPlugInPantallaAbierta = bPlugInPantallaAbierta

    If Not bPlugInPantallaAbierta Then
      If _bEsperaPlugInPantallaCerrar Then
        _bEsperaPlugInPantallaCerrar = False
        _tmrTiempoControl.Stop()
        ' A pending wait ends here: a 20 ms interval re-runs the whole check right after the
        ' plug-in screen closes.
        _tmrTiempoControl.Interval = 20
        _tmrTiempoControl.Start()
      End If
    End If

  End Sub

#End Region

#Region " ManejoTimer "

  ''' <summary>
  ''' The first check runs immediately with bPrimerControl True.
  ''' </summary>
  Public Sub StartTiempoControl()
    _bTiempoControlActivo = True
    _bEsperaPlugInPantallaCerrar = False

    LlevarControlTiempo(True)
  End Sub

  Public Sub StopTiempoControl()
    _bTiempoControlActivo = False
    _bEsperaPlugInPantallaCerrar = False

    Try
      If Not _tmrTiempoControl Is Nothing Then _tmrTiempoControl.Stop()
    Catch
      'No pasa nada....
    End Try
  End Sub

  ''' <summary>
  ''' After this the timer is Nothing, so StartTiempoControl and the plug-in notification must not
  ''' be used again.
  ''' </summary>
  Public Sub MataMe()
    Try
      _bTiempoControlActivo = False
      _bEsperaPlugInPantallaCerrar = False
      If Not _tmrTiempoControl Is Nothing Then
        _tmrTiempoControl.Stop()
        _tmrTiempoControl.Dispose()
        _tmrTiempoControl = Nothing
      End If
    Catch
      'No pasa nada....
    End Try
  End Sub

#End Region

#Region " Control ciclos tiempoControl "

  Private Sub _Elapsed(ByVal sender As Object, ByVal e As EventArgs)
    LlevarControlTiempo(False)
  End Sub

  Private Sub LlevarControlTiempo(ByVal bPrimerControl As Boolean)
    Dim dtNow As Date = Nothing

    ' The timer is stopped before any work so no tick can fire again while the waiting dialog runs
    ' its message loop. It is restarted only at the end, and only when no plug-in screen wait is
    ' pending.
    _tmrTiempoControl.Stop()

    If Not _bTiempoControlActivo Then Exit Sub

    dtNow = Now

    ManejarDiaNeuvo(bPrimerControl, dtNow)

    ManejarEmpresaPeriodos(bPrimerControl, dtNow)

    ' While waiting for the plug-in screen to close, the timer stays stopped and the last check
    ' time keeps its old value. The day change and period checks then run again once the close
    ' notification arrives.
    If Not _bEsperaPlugInPantallaCerrar Then
      _dtUltimoTiempoControl = dtNow

      ' If the day read at the start is earlier than the current day, a midnight passed while this
      ' check ran (for example, while the waiting dialog was open). The 20 ms interval makes the
      ' next check run almost at once.
      If RalvoNia.CalendarioInfo.ObtenerPrimerDelDia(dtNow).CompareTo(RalvoNia.CalendarioInfo.ObtenerPrimerDelDia(Now)) < 0 Then

        'ha habido un cambio de hora por atraso -> ponemos intervalo a 20 ms
        '(tiene que saltar rapidamente)
        _tmrTiempoControl.Interval = 20
      Else
        ' When under 1800 s remain until midnight, the timer is aimed one second past it. For
        ' example, 600 s left gives 600 * 1000 + 1000 = 601000 ms.
        If DateDiff(DateInterval.Second, Now, RalvoNia.CalendarioInfo.ObtenerPrimerDelDia(Now.AddDays(1))) < 1800 Then

          'Falta poco menos que el tiempo maximo para que se produzca cambio de dia
          'pues hay que saltar cuando corresponde
          _tmrTiempoControl.Interval = CInt(DateDiff(DateInterval.Second, Now, _
          RalvoNia.CalendarioInfo.ObtenerPrimerDelDia(Now.AddDays(1))) * 1000 + 1000)

        Else

          'lagunita permitida.....ponemos el maximo...
          _tmrTiempoControl.Interval = 1800000

        End If
      End If

      _tmrTiempoControl.Start()
    End If

  End Sub

  Private Sub ManejarDiaNeuvo(ByVal bPrimerControl As Boolean, ByVal dtNow As Date)

    ' The first check only records the time. Before it, _dtUltimoTiempoControl still holds the
    ' default date, so comparing days would always raise DiaNuevo.
    If bPrimerControl Then Exit Sub

    'Para dias distintos
    If DateDiff(DateInterval.Day, RalvoNia.CalendarioInfo.ObtenerPrimerDelDia(_dtUltimoTiempoControl), RalvoNia.CalendarioInfo.ObtenerPrimerDelDia(dtNow)) > 0 Then
      RaiseEvent OnCDS(enCDS.DiaNuevo, Nothing)
    End If
  End Sub

  Private Sub ManejarEmpresaPeriodos(ByVal bPrimerControl As Boolean, ByVal dtNow As Date)
    Dim bSeguir As Boolean = True

    Dim oEmpresaSelecionada As EmpresaSeleccionada = Nothing
    Dim dtEmpresaUltimoControl As Date = Nothing
    Dim dtEmpresaFechaPeriodoInicial As Date = Nothing
    Dim dtEmpresaControlEsteAno As Date = Nothing


    oEmpresaSelecionada = SistemaPreferencias.EmpresaSeleccionada
    bSeguir = True


    ' With no selected company there is nothing to roll forward and no stamp is written.
    If oEmpresaSelecionada Is Nothing Then Exit Sub


    'recogemos las fechas de interes
    dtEmpresaUltimoControl = RalvoNia.CalendarioInfo.ObtenerPrimerDelDia(oEmpresaSelecionada.Empresa.TiempoUltimoControlPeriodoEmpresa)
    dtEmpresaFechaPeriodoInicial = RalvoNia.CalendarioInfo.ObtenerPrimerDelDia(oEmpresaSelecionada.Empresa.FechaPeriodoInicialEmpresa)


    'control nuevo periodo
    'si el su ultimo control es menor que la fecha de hoy     
    'Y
    'si el avance del control esta dentro de los limites de su periodo 
    'o es posterior a ellos
    If dtEmpresaUltimoControl.CompareTo(RalvoNia.CalendarioInfo.ObtenerPrimerDelDia(dtNow)) < 0 Then

      'definimos la fecha de inicio del bloque fecha alf y fin de ese mismo bloque fecha omega
      'si la fecha alfa es posterior o igual a la capturada informamos y desaparecemos
      'si la fecha omega se repite o es posterior, salimos
      'si no, es que aun estamos a tiempo de localizar el proximo bloque

      dtEmpresaControlEsteAno = New Date(dtEmpresaUltimoControl.Year, dtEmpresaFechaPeriodoInicial.Month, dtEmpresaFechaPeriodoInicial.Day)

      'hay un año entre alfa y omega?
      If dtEmpresaUltimoControl.CompareTo(dtEmpresaControlEsteAno) >= 0 Then dtEmpresaControlEsteAno = dtEmpresaControlEsteAno.AddYears(1)

      ' The yearly date uses the last check's year with the initial period's month and day. It
      ' moves one year on when the last check is on or after that yearly date. For example,
      ' initial 1 Mar 2020 and last check 10 Jan 2024 give 1 Mar 2024.
      If dtNow.CompareTo(dtEmpresaControlEsteAno) >= 0 Then

        'Ha habido un cambio de año(o se va alguien pues hay que ascender de categoria....)
        'y hay que revisar si hay que llevar los periodos de la empresa
        If bSeguir Then

          ' bSeguir set to False keeps the company's last check stamp unchanged, so the rollover
          ' is tried again after the screen closes.
          If _bPlugInPantallaAbierta Then

            'hay una pantalla abierta esta podria estar mostrando datos
            'que no deben cambiar....
            'esperamos cierre
            _bEsperaPlugInPantallaCerrar = True
            bSeguir = False
          Else

            'llevamos la empresa
            bSeguir = LlevarEmpresaPeriodos(oEmpresaSelecionada, dtNow)
            ' On the first check after start no PeriodosLlevados event is raised.
            If bSeguir AndAlso Not bPrimerControl Then
              RaiseEvent OnCDS(enCDS.PeriodosLlevados, Nothing)
            End If
          End If
        End If
      End If
    End If


    'a ver si podemos dar fe que hemos controlado la empresa
    Try
      ' The stamp is written only when no wait is pending and either no rollover was needed or it
      ' succeeded. Any exception while saving is ignored.
      If bSeguir Then
        oEmpresaSelecionada.Empresa.TiempoUltimoControlPeriodoEmpresa = dtNow
        EditarEmpresa(oEmpresaSelecionada.Empresa)
      End If
    Catch
    End Try

  End Sub

  ''' <summary>
  ''' Returns True when the worker thread reports success. Otherwise it shows the error message and
  ''' returns False.
  ''' </summary>
  Private Function LlevarEmpresaPeriodos(ByVal empresaSelecionada As EmpresaSeleccionada, ByVal dtNow As Date) As Boolean

    Dim bSeguir As Boolean = True

    Dim dtEmpresaFechaPeriodoInicial As Date = Nothing
    Dim dtEmpresaFechaPrimerPeriodoPrimerDia As Date = Nothing
    Dim dtEmpresaFechaUltimoPeriodoUltimoDia As Date = Nothing

    Dim frmEspera As frmEspera = Nothing

    Dim threadBase As ThreadLlevarEmpresaPeriodos = Nothing
    Dim sError As String
    Dim thr As Thread = Nothing

    sError = String.Empty

    dtEmpresaFechaPeriodoInicial = empresaSelecionada.Empresa.FechaPeriodoInicialEmpresa

    dtEmpresaFechaPrimerPeriodoPrimerDia = RalvoNia.PeriodoInfo.ObtenerPeriodoPrimerPrimerDia(empresaSelecionada.Empresa)
    dtEmpresaFechaUltimoPeriodoUltimoDia = RalvoNia.PeriodoInfo.ObtenerPeriodoUltimoUltimoDia( _
                    dtEmpresaFechaPeriodoInicial, empresaSelecionada.Empresa.PeriodosEnEstudioEmpresa, dtNow)

    'hay nuevo trabajo que realizar
    frmEspera = CrearMensajeEspera(_frmApp, TomarTextoConArgs(32011, New String() {empresaSelecionada.Empresa.NombreEmpresa}))

    'hacemos la preparaciones de los periodos
    threadBase = New ThreadLlevarEmpresaPeriodos( _
                                  frmEspera, _
                                  empresaSelecionada.Empresa.Idempresa, _
                                  SistemaPreferencias.UsuarioConectado.Usuario.Idusuario, _
                                  dtEmpresaFechaPeriodoInicial, _
                                  dtEmpresaFechaPrimerPeriodoPrimerDia, _
                                  dtEmpresaFechaUltimoPeriodoUltimoDia, _
                                  empresaSelecionada.ParametroLogsMantenerLogParaItemEliminados, _
                                  empresaSelecionada.ParametroLogsDeApuntes, _
                                  empresaSelecionada.ParametroLogsDePlanificacion, _
                                  empresaSelecionada.ParametroLogsDeDiasNoLaborables)

    thr = New Thread(New ThreadStart(AddressOf threadBase.IniciarThread))
    thr.Start()

    ' ShowDialog blocks the UI thread until the dialog closes. The worker's result is read only
    ' after that.
    frmEspera.ShowDialog(_frmApp)

    If threadBase.BaseThreadExitoso Then

      'perfecto todo ha acabado ok!!!
      bSeguir = True
    Else

      'problemas....
      sError = Environment.NewLine & Environment.NewLine & threadBase.MsjError
      MostrarMensajeModal(_frmApp, TomarTexto(54200), _
                            TomarTextoConArgs(33612, New String() {empresaSelecionada.Empresa.NombreEmpresa, sError}), _
                            enMsgBoxTipo.mbError, enMsgBoxBotones.mbAceptar, "", "", "")
      bSeguir = False
    End If

    thr = Nothing

    threadBase = Nothing


    If Not frmEspera Is Nothing Then
      Try
        frmEspera.Dispose()
        frmEspera = Nothing
      Catch
      End Try
    End If

    Return bSeguir
  End Function

#End Region

End Class
