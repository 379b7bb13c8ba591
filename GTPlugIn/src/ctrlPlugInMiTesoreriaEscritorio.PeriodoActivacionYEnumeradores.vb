' Keeps the treasury notebook's selected day, week and month inside the active accounting period,
' and swaps in a new period when a chosen date falls outside it. Each date change ends in
' ManejarActualPeriodo, which fixes the three selected dates, reloads the grids, moves the visible
' view, sets whether the grids may scroll into the previous or next period, and updates the period
' caption. ManejarCambiarFechaConCheckPeriodo builds the new period first and then hands over to
' it. A separate check compares two stored system-info values to decide whether activation holds.
' The enums name the notebook views and screen actions used by these methods.
Option Strict Off

Imports CysaTo.CollectionClasses
Imports GTAccesoCapaDatos.DatabaseSpecific
Imports CysaTo.EntityClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.RelationClasses
Imports GTAccesoCapaDatos.TypedListClasses
Imports GTAccesoCapaDatosSoporte
Imports GTAyudaDeIconos.Ayuda
Imports RalvoNia
Imports RalvoNia.CalendarioInfo
Imports RalvoNia.FechaInfo
Imports RalvoNia.LogginConfiguracion
Imports RalvoNia.ManejadorDeMensajesError
Imports RalvoNia.PeriodoInfo
Imports RalvoNia.WindowsUtilidades
Imports RalvoNia.Ayudantes
Imports DorraVik
Imports DorraVik.Enumeradores
Imports DorraVik.Recursos
Imports MimeNix
Imports ElviLin.Enumeradores.BotonesFrames
Imports ElviLin.Enumeradores.CalendarioSelecion
Imports AlroVio
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinSchedule
Imports Infragistics.Win.UltraWinToolbars
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports MimeNix.Carteles


Partial Public Class ctrlPlugInMiTesoreriaEscritorio
    Inherits ctrlPlugInBase

#Region "Variables "

#Region "Controles "

#End Region '/#Region "Controles "

#Region "_fondoDeControlCuaderno"

    'para llevar el periodo en pantalla.

#End Region

#Region "Vista Actual "

#End Region '/#Region "Vista Actual "


#Region "Fechas actual "

#End Region '/#Region "Fechas actual "


#End Region    '/#Region "Variables "

#Region "Manejar Actual Periodo"      'Para que sepamos como manejar el perioodo.
    ''' <summary>
    ''' Sets the day, week and month selection for the current period and refreshes the screen. The
    ''' default date has year 1, so any date with a year of 1900 or less means "no date given". A
    ''' date that is given is used as is; otherwise today is used when today lies in the period;
    ''' otherwise the period's first day is used.
    ''' </summary>
    Private Sub ManejarActualPeriodo(Optional ByVal dtSelecionada As Date = #12:00:00 AM#, _
                                     Optional ByVal bLlevarCalendario As Boolean = True)

        Dim dtInicProximMes As Date = New Date()
        Dim dtFinProximMes As Date = New Date()
        Dim dtInicProximMesSaldoInicial As Date = New Date()
        Dim empEmpresa As EmpresaSeleccionada = Nothing

        Dim periodo As TesoreriaPeriodo = Nothing

        ' Previous/next flags, computed at the end from the final period against the company's
        ' first and last possible periods.
        Dim concederSigMes As Boolean = False
        Dim concederAntMes As Boolean = False

        ''Obtenemos la empresa del sistema
        empEmpresa = SistemaPreferencias.EmpresaSeleccionada
        ' These four values are read here. periodo and dtInicProximMes are read again below if
        ' the period is replaced, so the period label and the previous/next flags follow it.
        periodo = SistemaPreferencias.ActualPeriodo
        dtInicProximMes = periodo.FechaPeriodoInicialDia
        dtFinProximMes = periodo.FechaPeriodoUltimoDia
        dtInicProximMesSaldoInicial = empEmpresa.FechaSaldoInicial

        'cargar la nueva fecha
        If dtSelecionada.Year > 1900 Then
            ' Week and month starts can fall before the period; for example, a period opening on
            ' the 1st whose week began on the 28th of the prior month gets the week clamped to the
            ' 1st, while the day itself is kept.
            _dtActualSelecionadaDia = dtSelecionada
            _dtActualSelecionadaSemana = ObtenerPrimerDiaDelSemana(dtSelecionada)
            _dtActualSelecionadaMes = ObtenerPrimerDiaDelMes(dtSelecionada)

            'siempre ver si no se pasan del primer dia del periodo.
            If _dtActualSelecionadaSemana < dtInicProximMes Then _dtActualSelecionadaSemana = dtInicProximMes
            If _dtActualSelecionadaMes < dtInicProximMes Then _dtActualSelecionadaMes = dtInicProximMes

        ElseIf (dtInicProximMes <= ObtenerPrimerDelDia(Today)) And _
               (dtFinProximMes >= ObtenerPrimerDelDia(Today)) Then
            'si es el periodo de ahora, entonces fijar las fechas al hoy.
            _dtActualSelecionadaDia = ObtenerPrimerDelDia(Today)
            _dtActualSelecionadaSemana = ObtenerPrimerDiaDelSemana(ObtenerPrimerDelDia(Today))
            _dtActualSelecionadaMes = ObtenerPrimerDiaDelMes(ObtenerPrimerDelDia(Today))

            'siempre ver si no se pasan del primer dia del periodo.
            If _dtActualSelecionadaSemana < dtInicProximMes Then _dtActualSelecionadaSemana = dtInicProximMes
            If _dtActualSelecionadaMes < dtInicProximMes Then _dtActualSelecionadaMes = dtInicProximMes

        ElseIf dtInicProximMes < dtInicProximMesSaldoInicial Then
            _dtActualSelecionadaDia = ObtenerPrimerDelDia(Today)
            _dtActualSelecionadaSemana = ObtenerPrimerDiaDelSemana(_dtActualSelecionadaDia)
            _dtActualSelecionadaMes = ObtenerPrimerDiaDelMes(_dtActualSelecionadaDia)

            'siempre ver si no se pasan del primer dia del periodo.
            If _dtActualSelecionadaSemana < dtInicProximMes Then _dtActualSelecionadaSemana = dtInicProximMes
            If _dtActualSelecionadaMes < dtInicProximMes Then _dtActualSelecionadaMes = dtInicProximMes

        Else
            ' Fallback when there is no date, today is outside the period and the period is not
            ' before the initial-balance date: all three selections start on the period's first
            ' day.
            _dtActualSelecionadaDia = dtInicProximMes
            _dtActualSelecionadaSemana = dtInicProximMes
            _dtActualSelecionadaMes = dtInicProximMes

        End If

        'ver si tenemos que ir de una vez a otro periodo.
        If (_dtActualSelecionadaDia < SistemaPreferencias.ActualPeriodo.FechaPeriodoInicialDia) Or _
            (_dtActualSelecionadaDia > SistemaPreferencias.ActualPeriodo.FechaPeriodoUltimoDia) Then

            ''llevar el fecha de hoy y la vez el primer dia del mes para la pantalla.
            If (_dtActualSelecionadaDia < SistemaPreferencias.EmpresaSeleccionada.FechaPrimerPeriodoPosiblePrimerDia) Or _
                (_dtActualSelecionadaDia > SistemaPreferencias.EmpresaSeleccionada.FechaUltimoPeriodoPosibleUltimoDia) Then
                _dtActualSelecionadaDia = ObtenerPrimerDelDia(Today)
                _dtActualSelecionadaSemana = ObtenerPrimerDiaDelSemana(_dtActualSelecionadaDia)
                _dtActualSelecionadaMes = ObtenerPrimerDiaDelMes(_dtActualSelecionadaDia)
            End If

            ''Conectar con intento de DB
            SistemaPreferencias.ActualPeriodo = New TesoreriaPeriodo(ObtenerPeriodoPrimerDia(_dtActualSelecionadaDia, _
                                                                                             SistemaPreferencias.EmpresaSeleccionada.Empresa.FechaPeriodoInicialEmpresa), _
                                                                                             empEmpresa.Empresa)
            periodo = SistemaPreferencias.ActualPeriodo
            dtInicProximMes = periodo.FechaPeriodoInicialDia

        End If

        ' Grid data is reloaded before the active day moves, so the view lands on rows of the
        ' possibly new period.
        ActualizarDataDelGrids(True, -1)

        ' Each view moves to its own selection: daily and daily-treasury views to the day, the
        ' weekly view to the week start, the monthly view to the month start. Other values move
        ' nothing.
        Select Case _actualVista
            Case enCurrentNotebookView.Diarios, enCurrentNotebookView.TesoreriaDiaria
                ManejarCambiarDiaActivo(_dtActualSelecionadaDia, True, bLlevarCalendario)

            Case enCurrentNotebookView.Semanales
                ManejarCambiarDiaActivo(_dtActualSelecionadaSemana, True, bLlevarCalendario)

            Case enCurrentNotebookView.Meses
                ManejarCambiarDiaActivo(_dtActualSelecionadaMes, True, bLlevarCalendario)
        End Select

        ' Previous is allowed only while this period starts after the company's first possible
        ' day, and next only while it ends before the last possible day; the first and last
        ' periods therefore each block one direction.
        concederAntMes = (periodo.FechaPeriodoInicialDia > empEmpresa.FechaPrimerPeriodoPosiblePrimerDia)
        concederSigMes = (periodo.FechaPeriodoUltimoDia < empEmpresa.FechaUltimoPeriodoPosibleUltimoDia)

        ' All three grids' scroll helpers get the same two flags, so scrolling past the top or
        ' bottom into another period follows the same limits in every view.
        _grdDiaAyudaGridScrollBar.PermiteArribaOverflow = concederAntMes
        _grdDiaAyudaGridScrollBar.PermiteAbajoOverflow = concederSigMes
        _grdSemanalAyudaGridScrollBar.PermiteArribaOverflow = concederAntMes
        _grdSemanalAyudaGridScrollBar.PermiteAbajoOverflow = concederSigMes
        _grdMensualAyudaGridScrollBar.PermiteArribaOverflow = concederAntMes
        _grdMensualAyudaGridScrollBar.PermiteAbajoOverflow = concederSigMes

        'llevar al control.
        _fondoDeControl.LlevarTexto(TEXTO_Periodo, _
                                    RalvoNia.PeriodoInfo.ObtenerPeriodoPresentacionIncluirEsBorrado(dtInicProximMes, empEmpresa.Empresa.Idempresa, empEmpresa.Empresa.FechaPeriodoInicialEmpresa))

        'actualizar el Calendario
        Invalidate()

    End Sub


#End Region '/#Region "Manejar Actual Periodo"

#Region "Manejar Ir a la Fecha yy Tipo de Grid"      'Para que sepamos como llevar fecha y tipo de grid

    ''' <summary>
    ''' Moves to a date, first replacing the active period when the date lies outside it.
    ''' ManejarActualPeriodo then reselects dates within the new period. The final call runs in both
    ''' cases.
    ''' </summary>
    Private Sub ManejarCambiarFechaConCheckPeriodo(ByVal dtFechaNuevo As Date, _
                                                   ByVal bLlevarCalendario As Boolean)

        If ((dtFechaNuevo < SistemaPreferencias.ActualPeriodo.FechaPeriodoInicialDia) Or _
            (dtFechaNuevo > SistemaPreferencias.ActualPeriodo.FechaPeriodoUltimoDia)) Then

            'llevar al periodo deseado
            Try
                ' The wait cursor covers the period rebuild; Finally restores it even if building
                ' the period throws.
                Cursor = Cursors.WaitCursor

                ' The outgoing period is cleared before it is replaced in the shared preferences.
                SistemaPreferencias.ActualPeriodo.Clear()

                SistemaPreferencias.ActualPeriodo = New TesoreriaPeriodo(ObtenerPeriodoPrimerDia(dtFechaNuevo, _
                                                                                                 SistemaPreferencias.EmpresaSeleccionada.Empresa.FechaPeriodoInicialEmpresa), _
                                                                                                 SistemaPreferencias.EmpresaSeleccionada.Empresa)
                ManejarActualPeriodo(dtFechaNuevo, bLlevarCalendario)

            Finally
                Cursor = Cursors.Default

            End Try

        End If


        ManejarCambiarDiaActivo(dtFechaNuevo, True, bLlevarCalendario)


    End Sub

#End Region     '/#Region "Manejar Ir a la Fecha yy Tipo de Grid"


#Region "Paradojico Methodos"

    ''' <summary>
    ''' Returns False when either stored value is empty. Otherwise the first value is decoded into
    ''' an activation date, the second value is encoded with the system clock text and that date,
    ''' and the result must equal the first value exactly.
    ''' </summary>
    Private Function EsActivacionValida() As Boolean
        Dim bRetorno As Boolean = True
        Dim sRelojDelSistema As String = String.Empty

        Dim sValor1 As String = String.Empty
        Dim sValor2 As String = String.Empty
        Dim sValor3 As String = String.Empty
        Dim dtFechActivacion As Date = Nothing


        sValor1 = ObtenerValorInfoSistema(5)
        sValor2 = ObtenerValorInfoSistema(4)
        If sValor1.Length > 0 Then
            If ((sValor1.Length = 0) Or (sValor2.Length = 0)) Then
                bRetorno = False
            Else
                sRelojDelSistema = SistemaPreferencias.FX
                Lccre.DcrCV(sValor1, dtFechActivacion)
                Lccre.EcrCV(sValor2, sRelojDelSistema, dtFechActivacion, sValor3)

                If sValor3 <> sValor1 Then
                    bRetorno = False
                Else
                    bRetorno = True

                End If
            End If
        Else
            bRetorno = False
        End If

        Return bRetorno
    End Function

    ''' <summary>
    ''' Reads one row by its id. Exactly one match returns its value; none or several return an
    ''' empty string, which the activation check treats as failure.
    ''' </summary>
    Private Function ObtenerValorInfoSistema(ByVal idInfoSistema As Integer) As String
        Dim filtro As IPredicateExpression = Nothing
        Dim coll As InfoSistemaCollection = Nothing
        filtro = Nothing

        filtro = New PredicateExpression
        filtro.Add(New FieldCompareValuePredicate(InfoSistemaFields.IdinfoSistema, ComparisonOperator.Equal, idInfoSistema))
        coll = New InfoSistemaCollection
        coll.GetMulti(filtro)

        If coll.Count = 1 Then
            Return coll.Item(0).ValorInfoSistema
        Else
            Return String.Empty
        End If

    End Function
    
#End Region    '/#Region "Paradojico Methodos"


#Region "Enumeradores "

#Region "enCurrentNotebookView"

    ''' <summary>
    ''' Values start at 1 (Meses=1, Semanales=2, Diarios=3, TesoreriaDiaria=4); the period code
    ''' treats both daily kinds alike.
    ''' </summary>
    Private Enum enCurrentNotebookView
        Meses = 1
        Semanales
        Diarios
        TesoreriaDiaria
    End Enum

#End Region

#Region "enActualPantallaAccion"

    ''' <summary>
    ''' Value 1 is left unused: Nada is 0, AgregarPlanificacion is 2, and the rest count up to
    ''' ImportarApunte at 10.
    ''' </summary>
    Private Enum enActualPantallaAccion
        Nada = 0

        AgregarPlanificacion = 2
        AgregarApunte
        EditarApunte
        VisualizarApunte
        EliminarApunte
        BuscarApunte
        VisualizarApunteLogs
        Reporte
        ImportarApunte
    End Enum

#End Region '/#Region "enActualPantallaAccion"

#End Region    '/#Region "Enumeradores "

End Class
