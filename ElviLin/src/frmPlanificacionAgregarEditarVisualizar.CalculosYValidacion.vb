Imports RalvoNia
Imports AlroVio
Imports RalvoNia.AyudaDeSistema
Imports AlroVio.SistemaPreferencias
Imports MimeNix.AparienciaGrafica
Imports enModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla
Imports MitaVo.SoporteDeIdiomas
Imports GTAyudaDeIconos

Partial Public Class frmPlanificacionAgregarEditarVisualizar
    Inherits frmBase

#Region " Declaraciones de Variables "

    ' Variables de control de pantalla

#End Region

#Region " Calculos "

    ''' <summary>
    ''' Calcula la cantidad de apuntes semestrales en un plan 
    ''' en base al rango de fechas
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CalcularApuntesEnPlanSemestral()

        Dim dtInicial As Date = New Date
        Dim dtFinal As Date = New Date
        Dim iCantidadMeses As Integer = -1

        dtInicial = RalvoNia.CalendarioInfo.ObtenerPrimerDelDia(dtpFechaInicial.DiaSelecionado)
        dtFinal = RalvoNia.CalendarioInfo.ObtenerPrimerDelDia(dtpFechaUltimo.DiaSelecionado)

        ' The month count is inclusive only when the final day of the month is not before the
        ' initial one. From 15 January to 20 August, DateDiff gives 7, plus 1 makes 8 months. From
        ' 20 January to 15 August it stays at 7.
        If dtInicial.Day <= dtFinal.Day Then
            iCantidadMeses = DateDiff(DateInterval.Month, dtInicial, dtFinal) + 1
        Else
            iCantidadMeses = DateDiff(DateInterval.Month, dtInicial, dtFinal)
        End If

        ' Rounds the month count up to whole half-years, the same as ceiling(iCantidadMeses / 6).
        ' For example, 7 months gives 12 / 6 = 2 entries, and 12 months also gives 2.
        If iCantidadMeses Mod 6 = 0 Then
            _iApuntesEnPlan = CInt(iCantidadMeses / 6)
        ElseIf (iCantidadMeses + 1) Mod 6 = 0 Then
            _iApuntesEnPlan = CInt((iCantidadMeses + 1) / 6)
        ElseIf (iCantidadMeses + 2) Mod 6 = 0 Then
            _iApuntesEnPlan = CInt((iCantidadMeses + 2) / 6)
        ElseIf (iCantidadMeses + 3) Mod 6 = 0 Then
            _iApuntesEnPlan = CInt((iCantidadMeses + 3) / 6)
        ElseIf (iCantidadMeses + 4) Mod 6 = 0 Then
            _iApuntesEnPlan = CInt((iCantidadMeses + 4) / 6)
        Else
            _iApuntesEnPlan = CInt((iCantidadMeses + 5) / 6)
        End If

        'En el caso que el rango este expandido al final
        'Calculo el rango de una maniera especial
        If _bExpandirRango AndAlso (((dtInicial.Month - dtFinal.Month) Mod 6 <> 0) Or (dtInicial.Day <> dtFinal.Day)) Then
            ' Start and end on the same day six or twelve months apart add nothing. A different
            ' day, or months not a multiple of six apart, adds one entry for the partial last
            ' period.
            _iApuntesEnPlan += 1
        End If

    End Sub

    ''' <summary>
    ''' Calcula la cantidad de apuntes anuales en un plan 
    ''' en base al rango de fechas
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CalcularApuntesEnPlanAnual()

        Dim dtInicial As Date = New Date
        Dim dtFinal As Date = New Date

        dtInicial = RalvoNia.CalendarioInfo.ObtenerPrimerDelDia(dtpFechaInicial.DiaSelecionado)
        dtFinal = RalvoNia.CalendarioInfo.ObtenerPrimerDelDia(dtpFechaUltimo.DiaSelecionado)

        ' Obtengo la cantidad de años que hay de diferencia entre los dos DateTimes
        If dtInicial.Month < dtFinal.Month Or (dtInicial.Month = dtFinal.Month And dtInicial.Day <= dtFinal.Day) Then
            ' Whole years count inclusively when the final month and day are on or after the
            ' initial ones. From 10 March to 10 March three years later gives 3 + 1 = 4 entries.
            ' Ending on 1 February instead gives 3.
            _iApuntesEnPlan = CInt(DateDiff(DateInterval.Year, dtInicial, dtFinal) + 1)
        Else
            _iApuntesEnPlan = CInt(DateDiff(DateInterval.Year, dtInicial, dtFinal))
        End If

        ' En el caso que el rango este expandido sumo un apunte
        If _bExpandirRango AndAlso (dtInicial.Month <> dtFinal.Month Or dtInicial.Day <> dtFinal.Day) Then
            ' Adds one entry whenever the final date is not on the initial month and day, covering
            ' the partial last year.
            _iApuntesEnPlan = _iApuntesEnPlan + 1
        End If

    End Sub

    ''' <summary>
    ''' Calcula la cantidad de apuntes por rango de dias en un plan 
    ''' en base al rango de fechas
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CalcularApuntesEnPlanRangoDeDias()

        Dim dtInicial As Date = New Date
        Dim dtFinal As Date = New Date
        Dim iCantidadDias As Integer = -1

        ' With an empty frequency box the count is left as it was.
        If txtFrequencia.Text.Trim.Length > 0 Then

            dtInicial = RalvoNia.CalendarioInfo.ObtenerPrimerDelDia(dtpFechaInicial.DiaSelecionado)
            dtFinal = RalvoNia.CalendarioInfo.ObtenerPrimerDelDia(dtpFechaUltimo.DiaSelecionado)

            ' _iRangoDeDiasFrequencia must be non-zero here, because Integer Mod by zero throws
            ' DivideByZeroException.
            iCantidadDias = DateDiff(DateInterval.Day, dtInicial, dtFinal)

            If iCantidadDias Mod _iRangoDeDiasFrequencia = 0 Then
                ' With a frequency of 7, 28 days gives 28 / 7 + 1 = 5 entries. 30 days gives (28 +
                ' 7) / 7 = 5, or 6 when the range is expanded.
                _iApuntesEnPlan = CInt((iCantidadDias / _iRangoDeDiasFrequencia) + 1)
            Else
                _iApuntesEnPlan = CInt(((iCantidadDias - iCantidadDias Mod _iRangoDeDiasFrequencia) + _iRangoDeDiasFrequencia) / _iRangoDeDiasFrequencia)
                'En el caso que el rango este expandido al final
                'Calculo el rango de una maniera especial
                If _bExpandirRango Then
                    ' Expansion applies only when the days do not divide evenly. An exact fit
                    ' never gets the extra entry.
                    _iApuntesEnPlan += 1
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Esta funcion calcula la fecha ultimo
    ''' en base a la cantidad de apuntes actuales 
    ''' y la frequencia
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CalcularFechaUltimo()

        ' DEFAULT also covers no selected plan type, in which case the Select Case below leaves
        ' the final date untouched.
        Dim enTipo As GTAccesoCapaDatosSoporte.enDBPlanFrecuenciaTipo = GTAccesoCapaDatosSoporte.enDBPlanFrecuenciaTipo.DEFAULT

        ' Se verifica que es un plan periodico indefinido
        If Not ucePlanPeriodicosIndefinidos.Checked Then
            ' The final date is derived from the count only for indefinite plans. Otherwise
            ' nothing below runs.
            Exit Sub
        End If

        ' Es un plan indefinido
        ' Debido al tamaño de la base de datos se limita los planes indefinidos
        ' a un maximo de 999 periodos, se verifica ahora
        ' limitar la cantidad de apuntes
        If _iApuntesEnPlan > 999 Then
            ' The cap runs before the per-type calculations, so none of them sees more than 999
            ' entries. The box is rewritten and reselected while focused, so the next keystroke
            ' replaces the capped value.
            _iApuntesEnPlan = 999
            txtApuntesEnPlan.Text = _iApuntesEnPlan.ToString
            If txtApuntesEnPlan.Focused Then
                txtApuntesEnPlan.SelectAll()
            End If
        End If

        ' limitar el rango de dias
        If _iRangoDeDiasFrequencia > 999 Then
            ' With both caps, (_iApuntesEnPlan - 1) * _iRangoDeDiasFrequencia is at most 998 * 999
            ' in CalcularFechaUltimoRangoDeDias.
            _iRangoDeDiasFrequencia = 999
            txtFrequencia.Text = _iRangoDeDiasFrequencia.ToString
            If txtFrequencia.Focused Then
                txtFrequencia.SelectAll()
            End If

        End If

        ' Se obtiene la enumeracion que corresponde al tipo de plan seleccionado
        If Not cboTipoDePlan.SelectedItem Is Nothing Then
            enTipo = CType(cboTipoDePlan.SelectedItem.ItemID, GTAccesoCapaDatosSoporte.enDBPlanFrecuenciaTipo)
        End If

        ' Identificar la seleccion del usuario apartir del tipo de apunte
        Select Case enTipo
            Case GTAccesoCapaDatosSoporte.enDBPlanFrecuenciaTipo.DIARIO
                CalcularFechaUltimoDiario()

            Case GTAccesoCapaDatosSoporte.enDBPlanFrecuenciaTipo.SEMANAL
                CalcularFechaUltimoSemanal()

            Case GTAccesoCapaDatosSoporte.enDBPlanFrecuenciaTipo.QUINCENAL
                CalcularFechaUltimoQuincenal()

            Case GTAccesoCapaDatosSoporte.enDBPlanFrecuenciaTipo.MENSUAL
                CalcularFechaUltimoMensual()

            Case GTAccesoCapaDatosSoporte.enDBPlanFrecuenciaTipo.BIMESTRAL
                CalcularFechaUltimoBimestral()

            Case GTAccesoCapaDatosSoporte.enDBPlanFrecuenciaTipo.TRIMESTRAL
                CalcularFechaUltimoTrimestral()

            Case GTAccesoCapaDatosSoporte.enDBPlanFrecuenciaTipo.SEMESTRAL
                CalcularFechaUltimoSemestral()

            Case GTAccesoCapaDatosSoporte.enDBPlanFrecuenciaTipo.ANUAL
                CalcularFechaUltimoPlanAnual()

            Case GTAccesoCapaDatosSoporte.enDBPlanFrecuenciaTipo.RANGODEDIAS
                CalcularFechaUltimoRangoDeDias()

            Case GTAccesoCapaDatosSoporte.enDBPlanFrecuenciaTipo.DEFAULT
                ' Nothing

        End Select

    End Sub


    ''' <summary>
    ''' The last date is the start plus (count - 1) days. The count is cut one at a time until that
    ''' date is not past dtpFechaUltimo.FechaMax. The box is rewritten only when a cut happened. For
    ''' example, 10 entries from the 1st end on the 10th.
    ''' </summary>
    Private Sub CalcularFechaUltimoDiario()

        ' Se indica que es necesario cambiar cantidad de apuntes
        Dim bCambioApuntesEnPlan As Boolean = False

        ' Con toda la informacion disponible
        ' se pasa a calcular la fecha ultimo
        _dtActualFechaUltimo = dtpFechaInicial.DiaSelecionado.AddDays(_iApuntesEnPlan - 1)

        ' Verifica si es mayor a la fecha maxima
        If _dtActualFechaUltimo > dtpFechaUltimo.FechaMax Then

            Do While _dtActualFechaUltimo > dtpFechaUltimo.FechaMax

                ' Ajustar cantidad de apuntes en plan
                _iApuntesEnPlan -= 1
                _dtActualFechaUltimo = dtpFechaInicial.DiaSelecionado.AddDays(_iApuntesEnPlan - 1)

                ' Marco para resetear la cantidad de apuntes
                ' despues de este procedimiento
                bCambioApuntesEnPlan = True

            Loop

        End If

        ' Selecciona la fecha en la pantalla
        dtpFechaUltimo.DiaSelecionado = _dtActualFechaUltimo

        If bCambioApuntesEnPlan Then
            txtApuntesEnPlan.Text = _iApuntesEnPlan.ToString
            If txtApuntesEnPlan.Focused Then
                txtApuntesEnPlan.SelectAll()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same pattern with a seven-day step. For example, 5 entries from a Monday end on the Monday
    ''' four weeks later.
    ''' </summary>
    Private Sub CalcularFechaUltimoSemanal()

        ' Se indica que es necesario cambiar cantidad de apuntes
        Dim bCambioApuntesEnPlan As Boolean = False

        ' Calcula la fecha ultima
        _dtActualFechaUltimo = dtpFechaInicial.DiaSelecionado.AddDays((_iApuntesEnPlan - 1) * 7)

        ' Verifica si es mayor a la fecha maxima
        If _dtActualFechaUltimo > dtpFechaUltimo.FechaMax Then

            Do While _dtActualFechaUltimo > dtpFechaUltimo.FechaMax

                ' Ajustar cantidad de apuntes en plan
                _iApuntesEnPlan -= 1

                ' Calcula la fecha ultima
                _dtActualFechaUltimo = dtpFechaInicial.DiaSelecionado.AddDays((_iApuntesEnPlan - 1) * 7)

                ' Marco para resetear la cantidad de apuntes
                ' despues de este procedimiento
                bCambioApuntesEnPlan = True

            Loop

        End If

        ' Selecciona la fecha en la pantalla
        dtpFechaUltimo.DiaSelecionado = _dtActualFechaUltimo

        If bCambioApuntesEnPlan Then
            txtApuntesEnPlan.Text = _iApuntesEnPlan.ToString
            If txtApuntesEnPlan.Focused Then
                txtApuntesEnPlan.SelectAll()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Odd-numbered entries fall on whole months from the start, and even-numbered ones 15 days
    ''' before the following month. From 1 January, 2 entries end on 17 January, 3 on 1 February,
    ''' and 4 on 14 February when February has 28 days.
    ''' </summary>
    Private Sub CalcularFechaUltimoQuincenal()

        ' Se indica que es necesario cambiar cantidad de apuntes
        Dim bCambioApuntesEnPlan As Boolean = False

        ' Se obtiene el ultimo dia en la fecha ultimo
        If (_iApuntesEnPlan - 1) Mod 2 = 0 Then
            ' (_iApuntesEnPlan - 1) / 2 is floating division. It is exact here because this branch
            ' only runs when the numerator is even, and likewise _iApuntesEnPlan / 2 below is
            ' exact because the count is even there.
            _dtActualFechaUltimo = dtpFechaInicial.DiaSelecionado.AddMonths((_iApuntesEnPlan - 1) / 2)
        Else
            _dtActualFechaUltimo = dtpFechaInicial.DiaSelecionado.AddMonths(_iApuntesEnPlan / 2).AddDays(-15)
        End If

        ' Verifica si es mayor a la fecha maxima
        If _dtActualFechaUltimo > dtpFechaUltimo.FechaMax Then

            Do While _dtActualFechaUltimo > dtpFechaUltimo.FechaMax

                ' Ajustar cantidad de apuntes en plan
                _iApuntesEnPlan -= 1

                ' Se obtiene el ultimo dia en la fecha ultimo
                If (_iApuntesEnPlan - 1) Mod 2 = 0 Then
                    _dtActualFechaUltimo = dtpFechaInicial.DiaSelecionado.AddMonths((_iApuntesEnPlan - 1) / 2)
                Else
                    _dtActualFechaUltimo = dtpFechaInicial.DiaSelecionado.AddMonths(_iApuntesEnPlan / 2).AddDays(-15)
                End If

                ' Marco para resetear la cantidad de apuntes
                ' despues de este procedimiento
                bCambioApuntesEnPlan = True

            Loop

        End If

        ' Selecciona la fecha en la pantalla
        dtpFechaUltimo.DiaSelecionado = _dtActualFechaUltimo

        If bCambioApuntesEnPlan Then
            txtApuntesEnPlan.Text = _iApuntesEnPlan.ToString
            If txtApuntesEnPlan.Focused Then
                txtApuntesEnPlan.SelectAll()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each date is computed from the start rather than from the previous entry, so AddMonths
    ''' clamping to the month's last day does not carry over. From 31 January, 2 entries end on 28
    ''' or 29 February, while 3 entries end on 31 March.
    ''' </summary>
    Private Sub CalcularFechaUltimoMensual()

        ' Se indica que es necesario cambiar cantidad de apuntes
        Dim bCambioApuntesEnPlan As Boolean = False

        ' Se suma la cantidad de apuntes al dia inicio
        ' para calcular la fecha ultimo
        _dtActualFechaUltimo = dtpFechaInicial.DiaSelecionado.AddMonths(_iApuntesEnPlan - 1)

        ' Verifica si es mayor a la fecha maxima
        If _dtActualFechaUltimo > dtpFechaUltimo.FechaMax Then

            Do While _dtActualFechaUltimo > dtpFechaUltimo.FechaMax

                ' Ajustar cantidad de apuntes en plan
                _iApuntesEnPlan -= 1
                _dtActualFechaUltimo = dtpFechaInicial.DiaSelecionado.AddMonths(_iApuntesEnPlan - 1)

                ' Marco para resetear la cantidad de apuntes
                ' despues de este procedimiento
                bCambioApuntesEnPlan = True

            Loop

        End If

        ' Selecciona la fecha en la pantalla
        dtpFechaUltimo.DiaSelecionado = _dtActualFechaUltimo

        If bCambioApuntesEnPlan Then
            txtApuntesEnPlan.Text = _iApuntesEnPlan.ToString
            If txtApuntesEnPlan.Focused Then
                txtApuntesEnPlan.SelectAll()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same pattern with a two-month step measured from the start date.
    ''' </summary>
    Private Sub CalcularFechaUltimoBimestral()

        ' Se indica que es necesario cambiar cantidad de apuntes
        Dim bCambioApuntesEnPlan As Boolean = False

        ' Calcula la fecha ultimo
        _dtActualFechaUltimo = dtpFechaInicial.DiaSelecionado.AddMonths((_iApuntesEnPlan - 1) * 2)

        ' Verifica si es mayor a la fecha maxima
        If _dtActualFechaUltimo > dtpFechaUltimo.FechaMax Then

            Do While _dtActualFechaUltimo > dtpFechaUltimo.FechaMax

                ' Ajustar cantidad de apuntes en plan
                _iApuntesEnPlan -= 1

                ' Calcula la fecha ultimo
                _dtActualFechaUltimo = dtpFechaInicial.DiaSelecionado.AddMonths((_iApuntesEnPlan - 1) * 2)

                ' Marco para resetear la cantidad de apuntes
                ' despues de este procedimiento
                bCambioApuntesEnPlan = True

            Loop

        End If

        ' Selecciona la fecha en la pantalla
        dtpFechaUltimo.DiaSelecionado = _dtActualFechaUltimo

        If bCambioApuntesEnPlan Then
            txtApuntesEnPlan.Text = _iApuntesEnPlan.ToString
            If txtApuntesEnPlan.Focused Then
                txtApuntesEnPlan.SelectAll()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same pattern with a three-month step measured from the start date.
    ''' </summary>
    Private Sub CalcularFechaUltimoTrimestral()

        ' Se indica que es necesario cambiar cantidad de apuntes
        Dim bCambioApuntesEnPlan As Boolean = False

        ' Calcula la fecha ultimo
        _dtActualFechaUltimo = dtpFechaInicial.DiaSelecionado.AddMonths((_iApuntesEnPlan - 1) * 3)

        ' Verifica si es mayor a la fecha maxima
        If _dtActualFechaUltimo > dtpFechaUltimo.FechaMax Then

            Do While _dtActualFechaUltimo > dtpFechaUltimo.FechaMax

                ' Ajustar cantidad de apuntes en plan
                _iApuntesEnPlan -= 1

                ' Calcula la fecha ultimo
                _dtActualFechaUltimo = dtpFechaInicial.DiaSelecionado.AddMonths((_iApuntesEnPlan - 1) * 3)

                ' Marco para resetear la cantidad de apuntes
                ' despues de este procedimiento
                bCambioApuntesEnPlan = True

            Loop

        End If

        ' Selecciona la fecha en la pantalla
        dtpFechaUltimo.DiaSelecionado = _dtActualFechaUltimo

        If bCambioApuntesEnPlan Then
            txtApuntesEnPlan.Text = _iApuntesEnPlan.ToString
            If txtApuntesEnPlan.Focused Then
                txtApuntesEnPlan.SelectAll()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same pattern with a six-month step measured from the start date.
    ''' </summary>
    Private Sub CalcularFechaUltimoSemestral()

        ' Se indica que es necesario cambiar cantidad de apuntes
        Dim bCambioApuntesEnPlan As Boolean = False

        ' Calcula la fecha ultimo
        _dtActualFechaUltimo = dtpFechaInicial.DiaSelecionado.AddMonths((_iApuntesEnPlan - 1) * 6)

        ' Verifica si es mayor a la fecha maxima
        If _dtActualFechaUltimo > dtpFechaUltimo.FechaMax Then

            Do While _dtActualFechaUltimo > dtpFechaUltimo.FechaMax

                ' Ajustar cantidad de apuntes en plan
                _iApuntesEnPlan -= 1

                ' Calcula la fecha ultimo
                _dtActualFechaUltimo = dtpFechaInicial.DiaSelecionado.AddMonths((_iApuntesEnPlan - 1) * 6)

                ' Marco para resetear la cantidad de apuntes
                ' despues de este procedimiento
                bCambioApuntesEnPlan = True

            Loop

        End If

        ' Selecciona la fecha en la pantalla
        dtpFechaUltimo.DiaSelecionado = _dtActualFechaUltimo

        If bCambioApuntesEnPlan Then
            txtApuntesEnPlan.Text = _iApuntesEnPlan.ToString
            If txtApuntesEnPlan.Focused Then
                txtApuntesEnPlan.SelectAll()
            End If
        End If

    End Sub

    ''' <summary>
    ''' AddYears from 29 February lands on 28 February in non-leap years. Later years are still
    ''' measured from the start date, not from that result.
    ''' </summary>
    Private Sub CalcularFechaUltimoPlanAnual()

        ' Se indica que es necesario cambiar cantidad de apuntes
        Dim bCambioApuntesEnPlan As Boolean = False

        ' Calcula la fecha ultimo
        _dtActualFechaUltimo = dtpFechaInicial.DiaSelecionado.AddYears(_iApuntesEnPlan - 1)

        ' Verifica si es mayor a la fecha maxima
        If _dtActualFechaUltimo > dtpFechaUltimo.FechaMax Then

            Do While _dtActualFechaUltimo > dtpFechaUltimo.FechaMax

                ' Ajustar cantidad de apuntes en plan
                _iApuntesEnPlan -= 1

                ' Calcula la fecha ultimo
                _dtActualFechaUltimo = dtpFechaInicial.DiaSelecionado.AddYears(_iApuntesEnPlan - 1)

                ' Marco para resetear la cantidad de apuntes
                ' despues de este procedimiento
                bCambioApuntesEnPlan = True

            Loop

        End If

        ' Selecciona la fecha en la pantalla
        dtpFechaUltimo.DiaSelecionado = _dtActualFechaUltimo

        If bCambioApuntesEnPlan Then
            txtApuntesEnPlan.Text = _iApuntesEnPlan.ToString
            If txtApuntesEnPlan.Focused Then
                txtApuntesEnPlan.SelectAll()
            End If
        End If

    End Sub

    ''' <summary>
    ''' The step is _iRangoDeDiasFrequencia days, already capped at 999 by CalcularFechaUltimo. For
    ''' example, 4 entries every 10 days end 30 days after the start.
    ''' </summary>
    Private Sub CalcularFechaUltimoRangoDeDias()

        ' Se indica que es necesario cambiar cantidad de apuntes
        Dim bCambioApuntesEnPlan As Boolean = False
        Dim iDiasEnRango As Integer = -1

        ' Calcula la fecha ultimo
        _dtActualFechaUltimo = dtpFechaInicial.DiaSelecionado.AddDays(CInt((_iApuntesEnPlan - 1) * _iRangoDeDiasFrequencia))

        ' Verifica si es mayor a la fecha maxima
        If _dtActualFechaUltimo > dtpFechaUltimo.FechaMax Then

            Do While _dtActualFechaUltimo > dtpFechaUltimo.FechaMax

                ' Ajustar cantidad de apuntes en plan
                _iApuntesEnPlan -= 1

                ' Calcula la fecha ultimo
                _dtActualFechaUltimo = dtpFechaInicial.DiaSelecionado.AddDays(CInt((_iApuntesEnPlan - 1) * _iRangoDeDiasFrequencia))

                ' Marco para resetear la cantidad de apuntes
                ' despues de este procedimiento
                bCambioApuntesEnPlan = True

            Loop

        End If

        ' Selecciona la fecha en la pantalla
        dtpFechaUltimo.DiaSelecionado = _dtActualFechaUltimo

        If bCambioApuntesEnPlan Then
            txtApuntesEnPlan.Text = _iApuntesEnPlan.ToString
            If txtApuntesEnPlan.Focused Then
                txtApuntesEnPlan.SelectAll()
            End If
        End If

    End Sub

#End Region


#Region " Manejar Opciones "

    ''' <summary>
    ''' Es llamado cuando el usuario selecciona una
    ''' opcion de la barra de opciones
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub OpcionSelected(ByVal iNroDeOpcion As Integer)

        ' Option 1 opens the change log and option 2 the plan's entries. Any other number is
        ' ignored.
        Select Case iNroDeOpcion

            Case 1
                'Manejar:Logs
                ManejarVisualizarLogs()
            Case 2
                ' Manejar Visualizar Apuntes en Plan
                ManejarVisualizarApuntesEnPlan()
            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' Maneja la Visualizacion de Logs
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ManejarVisualizarLogs()

        Dim frmLogsVisualizar As frmLogsVisualizar = Nothing
        ' Reads _plan.Idplan, so _plan must be set before this option is used.
        frmLogsVisualizar = New frmLogsVisualizar(GTAccesoCapaDatosSoporte.enDBChangeLogArea.PLAN, _plan.Idplan, True)
        frmLogsVisualizar.ShowDialog(Me)
        ' A form shown with ShowDialog is not disposed when it closes, hence the explicit Dispose.
        frmLogsVisualizar.Dispose()

    End Sub

    ''' <summary>
    ''' Maneja la Visualizacion de los Apuntes en el Plan
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ManejarVisualizarApuntesEnPlan()

        Dim frmPlanificacionApuntesVisualizar As frmPlanificacionApuntesVisualizar = Nothing

        Dim apunteOriginal As CysaTo.EntityClasses.ApunteEntity = Nothing
        Dim apunteCambiar As GTAccesoCapaDatosSoporte.ApunteCambiar = Nothing

        Dim myApunteCambiar As CysaTo.EntityClasses.ApunteEntity = Nothing

        ' Debe validar los datos antes de passar esta pantalla
        If Not Validar() Then
            Exit Sub
        End If

        ' Se verifica si es necesario sacar los apuntes de las tablas temporales
        If ModoPantalla = enModoPantalla.AGREGAR Then
            ColectarApuntesParaPlanNuevo()
        ElseIf ModoPantalla = enModoPantalla.EDITAR Then
            ColectarApuntesParaPlanEditar()
        Else
            ' Both fields then refer to the same dictionary, so whatever the child form does to
            ' _dicApunteParaVisualizar affects _dicApunteOriginal.
            _dicApunteParaVisualizar = _dicApunteOriginal
        End If

        ' Se crea y muestra la pantalla hija
        If ModoPantalla = enModoPantalla.PREVISUALIZAR Then
            ' Se muestra pantalla en modo de previsualizar
            frmPlanificacionApuntesVisualizar = New frmPlanificacionApuntesVisualizar(enModoPantalla.PREVISUALIZAR, _dicApunteParaVisualizar, _lsApunteCambiarParaVisializar, Not ucePlanPeriodicosIndefinidos.Checked, _
                             CalendarioInfo.ObtenerPrimerDelDia(dtpFechaInicial.DiaSelecionado), _
                             CalendarioInfo.ObtenerPrimerDelDia(dtpFechaUltimo.DiaSelecionado))

        Else
            ' Se muestra pantalla en modo de edicion / visualizar
            frmPlanificacionApuntesVisualizar = New frmPlanificacionApuntesVisualizar(enModoPantalla.EDITAR, _dicApunteParaVisualizar, _lsApunteCambiarParaVisializar, Not ucePlanPeriodicosIndefinidos.Checked, _
                             CalendarioInfo.ObtenerPrimerDelDia(dtpFechaInicial.DiaSelecionado), _
                             CalendarioInfo.ObtenerPrimerDelDia(dtpFechaUltimo.DiaSelecionado))

        End If

        ' The child form is opened in EDITAR for every mode except PREVISUALIZAR, AGREGAR
        ' included. The fourth argument is true for plans that are not indefinite.
        frmPlanificacionApuntesVisualizar.ShowDialog(Me)
        ' Antes de hacer el aceptar
        Me.Owner.Refresh()

        ' Debe ser aceptar para que haya cambio en los datos
        If frmPlanificacionApuntesVisualizar.ResultadoDePantalla = enResultadoDePantalla.OK Then

            ' Se cambia el cursor del form
            Me.Owner.Cursor = Cursors.WaitCursor
            Me.Owner.Refresh()

            ' Only in EDITAR are the child's changes written into _dicApunteOriginal and
            ' snapshotted. In AGREGAR nothing is merged here.
            If ModoPantalla = enModoPantalla.EDITAR Then
                ' Se Actualiza los apuntes cambiados
                For Each myApunteCambiar In frmPlanificacionApuntesVisualizar.ApunteCambiar
                    ' Changed entries with no matching NroVezPlanApunte in _dicApunteOriginal are
                    ' skipped without error.
                    If _dicApunteOriginal.ContainsKey(myApunteCambiar.NroVezPlanApunte) Then
                        apunteOriginal = _dicApunteOriginal(myApunteCambiar.NroVezPlanApunte)
                        ' The snapshot reads the entry's fields before the assignments below
                        ' overwrite them. Moving it after them would record the new values as the
                        ' old ones.
                        apunteCambiar = New GTAccesoCapaDatosSoporte.ApunteCambiar(apunteOriginal, apunteOriginal.FechaApunte, apunteOriginal.IdapunteTipo, apunteOriginal.IdapunteEstatus, apunteOriginal.IdentidadDestino, apunteOriginal.SaldoApunte, apunteOriginal.FacturaApunte)
                        apunteOriginal.IdapunteEstatus = myApunteCambiar.IdapunteEstatus
                        apunteOriginal.FechaApunte = myApunteCambiar.FechaApunte
                        apunteOriginal.SaldoApunte = myApunteCambiar.SaldoApunte
                        apunteOriginal.IdentidadDestino = myApunteCambiar.EntidadDestino.Identidad
                        apunteOriginal.FacturaApunte = myApunteCambiar.FacturaApunte
                        apunteOriginal.EsCambiarSaldoApunte = myApunteCambiar.EsCambiarSaldoApunte
                        ' Only the first snapshot per NroVezPlanApunte is kept. On a later pass
                        ' the entity already holds edited values, so keeping the first one
                        ' preserves the values from before any edit.
                        If Not _dicApunteParaCambiar.ContainsKey(apunteOriginal.NroVezPlanApunte) Then
                            _dicApunteParaCambiar.Add(apunteOriginal.NroVezPlanApunte, apunteCambiar)
                        End If
                    End If
                Next
            End If

            ' Accepting the child form saves the whole plan at once through HandleAceptar, with
            ' ForceIsDirty set beforehand.
            _bApuntesColectar = True
            ForceIsDirty = True
            HandleAceptar()

        Else
            ' A cancelled child form clears the flag and saves nothing.
            _bApuntesColectar = False
        End If

        ' Libera el memoria de la referencia
        frmPlanificacionApuntesVisualizar.Dispose()

    End Sub


#End Region

#Region " Manejar Validacion "
    ''' <summary>
    ''' Es llamado cuando el software tiene que
    ''' validar los datos de la pantalla.
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Function Validar() As Boolean

        ' Failures accumulate instead of returning at the first one, so every failing field gets
        ' its own error. Each rule below runs only when CampoValidacionPassedValidacion is true
        ' for the fields it reads.
        Dim bPassedValidacion As Boolean = True
        Dim bPlanJaExiste As Boolean = False

        Dim dblNumber As Double = -1
        Dim iNumber As Integer = -1

        Dim empresaPreferencia As AlroVio.EmpresaSeleccionada = Nothing
        empresaPreferencia = AlroVio.SistemaPreferencias.EmpresaSeleccionada

        ' En modo previsualizar no se validan los datos
        If ModoPantalla = enModoPantalla.PREVISUALIZAR Then
            ' PREVISUALIZAR skips every rule and always passes.
            Return True
        End If

        ' Validar primer nivel de campos
        bPassedValidacion = CampoValidacionValidarPrimerNivel()

        ' cantidad de apuntes en el plan
        If CampoValidacionPassedValidacion(txtApuntesEnPlan) And ucePlanPeriodicosIndefinidos.Checked Then

            ' La cantidad de apuntes debe ser mayor a 0
            Try : iNumber = Convert.ToInt32(txtApuntesEnPlan.Text.Trim) : Catch : iNumber = 0 : End Try

            ' Checked only for indefinite plans. Text that Convert.ToInt32 cannot parse, empty
            ' included, becomes 0 and fails here too.
            If iNumber <= 0 Then
                CampoValidacionSetError(txtApuntesEnPlan, TomarTexto(59600)) 'No puede ser cero
                bPassedValidacion = False
            End If
        End If

        ' Valida fecha ultimo cuando se edita el plan
        If (ModoPantalla = enModoPantalla.EDITAR And _
             Not AlroVio.SistemaPreferencias.EmpresaSeleccionada.ParametroEntidadesInactivasFuturo) AndAlso _
             (CampoValidacionPassedValidacion(dtpFechaUltimo) And CampoValidacionPassedValidacion(ucePlanPeriodicosIndefinidos) And _
             CampoValidacionPassedValidacion(cboEntidadDestino) And Not cboEntidadDestino.SelectedItem Is Nothing) AndAlso _
             Not CType(cboEntidadDestino.SelectedItem.ItemTag, CysaTo.EntityClasses.EntidadEntity).EsActivoEntidad Then

            ' La entidad destino que esta asociado con el plan
            ' esta inactivo
            If Not ucePlanPeriodicosIndefinidos.Checked Then

                ' El plan no es indefinido
                CampoValidacionSetError(ucePlanPeriodicosIndefinidos, TomarTexto(59612)) 'La entidad asociada a este plan ya esta inactiva cualquier coreccion debe ser manejado por el sistema administrador
                ' Applies only in EDITAR when the company parameter
                ' ParametroEntidadesInactivasFuturo is off and the destination entity is inactive.
                ' A plan that is not indefinite is then always rejected. The SelectedItem Is
                ' Nothing test must stay ahead of the AndAlso, since the cast after it reads
                ' ItemTag.
                bPassedValidacion = False

            Else

                ' Se verifica si el plan indefinido que se va a guardar este valido
                ' no puede existir un plan en la maniana que va pasar en el futuro
                If dtpFechaUltimo.DiaSelecionado > CalendarioInfo.ObtenerPrimerDelDia(Date.Today) Then

                    ' An indefinite plan on an inactive entity passes only if its final date is
                    ' not after today, as returned by ObtenerPrimerDelDia.
                    CampoValidacionSetError(dtpFechaUltimo, TomarTexto(59613)) 'Debe ser anterior a la fecha de maniana
                    bPassedValidacion = False

                End If

            End If

        End If

        ' La cantidad frequencia debe ser mayor a 0
        If CampoValidacionPassedValidacion(txtFrequencia) And CampoValidacionPassedValidacion(cboTipoDePlan) Then

            ' The frequency is required only for RANGODEDIAS. Unparseable text counts as 0 and
            ' fails.
            If cboTipoDePlan.SelectedItem.ItemID = GTAccesoCapaDatosSoporte.enDBPlanFrecuenciaTipo.RANGODEDIAS Then

                Try : iNumber = Convert.ToInt32(txtFrequencia.Text.Trim) : Catch : iNumber = 0 : End Try

                If iNumber <= 0 Then
                    CampoValidacionSetError(txtFrequencia, TomarTexto(59601)) 'No puede ser cero
                    bPassedValidacion = False
                End If

            End If

        End If

        If CampoValidacionPassedValidacion(dtpFechaUltimo) _
           And CampoValidacionPassedValidacion(txtApuntesEnPlan) _
           And CampoValidacionPassedValidacion(txtFrequencia) Then

            ' The final date may not pass FechaUltimoPeriodoPosibleUltimoDia of the selected
            ' company. The message shows both dates in short form.
            If dtpFechaUltimo.DiaSelecionado > empresaPreferencia.FechaUltimoPeriodoPosibleUltimoDia Then
                'la fecha debe estar menor o igual a la fecha
                CampoValidacionSetError(dtpFechaUltimo, TomarTextoConArgs(59607, _
                    CalendarioInfo.ObtenerFechaCorto(dtpFechaUltimo.DiaSelecionado), _
                    CalendarioInfo.ObtenerFechaCorto(empresaPreferencia.FechaUltimoPeriodoPosibleUltimoDia)))
                bPassedValidacion = False
            End If
        End If

        ' Fecha inicial debe estar despues de la fecha inicial de comenzar apuntes de la entidad
        If CampoValidacionPassedValidacion(dtpFechaInicial) And CampoValidacionPassedValidacion(cboTipoDeApunte) And _
            CampoValidacionPassedValidacion(cboEntidadTipo) And CampoValidacionPassedValidacion(cboEntidadDestino) AndAlso _
            dtpFechaInicial.DiaSelecionado < CType(cboEntidadDestino.SelectedItem.ItemTag, CysaTo.EntityClasses.EntidadEntity).FechaInicialEntidad Then

            ' La fecha inicial no puede ser menor a la fecha inicial de la entidad
            CampoValidacionSetError(cboEntidadDestino, TomarTexto(59611)) 'La fecha no puede ser menor que la fecha inicial de la entidad
            ' The error goes on the destination combo, although the rule compares dtpFechaInicial
            ' with the entity's FechaInicialEntidad.
            bPassedValidacion = False

        End If

        ' Saldo Apuntes da 0 2 veces se le cuenta Transferencias
        If CampoValidacionPassedValidacion(txtSaldoApuntes) Then

            Try : dblNumber = AlroVio.PresentacionNumeros.GetStringAsDouble(txtSaldoApuntes.Text.Trim) : Catch : dblNumber = 0 : End Try

            ' Unparseable amounts become 0 and are rejected the same as a real zero.
            If dblNumber = 0 Then
                CampoValidacionSetError(txtSaldoApuntes, TomarTexto(59602)) 'Saldo Apuntes da 0 se le debe agregar 2 veces las Transferencias
                bPassedValidacion = False
            End If

        End If

        ' Porcentaje Aplica Valor 0%<<Valor_Ingresado>>=100%
        If CampoValidacionPassedValidacion(txtPorcentaje) Then

            Try : dblNumber = AlroVio.PresentacionNumeros.GetStringAsDouble(txtPorcentaje.Text.Trim) : Catch : dblNumber = 0 : End Try

            ' The range 0 to 100 is inclusive. Unparseable text becomes 0 and passes.
            If dblNumber < 0 Or dblNumber > 100 Then
                CampoValidacionSetError(txtPorcentaje, TomarTexto(59603)) 'Porcentaje Aplica Valor 0%<<Valor_Ingresado>>=100%
                bPassedValidacion = False
            End If

        End If

        If CampoValidacionPassedValidacion(txtFactura) Then
            ' Se verifica la preferencia
            If empresaPreferencia.ParametroFacturaUnicoParaApuntes Then

                ' Uniqueness is checked only when ParametroFacturaUnicoParaApuntes is on and the
                ' invoice text is not empty.
                If txtFactura.Text.Trim.Length > 0 Then
                    ' Se verifica que es unico el numero de factura
                    If ModoPantalla = enModoPantalla.AGREGAR Then
                        ' AGREGAR passes -1 in place of a plan id, while EDITAR passes the plan's
                        ' own id. A plan made from an entry leaves that entry out.
                        If _apunteInicial Is Nothing Then
                            bPlanJaExiste = GTAccesoCapaDatosSoporte.SoporteApunte.VerificaFacturaUnico(empresaPreferencia.Empresa.Idempresa, txtFactura.Text.Trim, -1, -1)
                        Else
                            bPlanJaExiste = GTAccesoCapaDatosSoporte.SoporteApunte.VerificaFacturaUnico(empresaPreferencia.Empresa.Idempresa, txtFactura.Text.Trim, -1, _apunteInicial.Idapunte)
                        End If
                    ElseIf ModoPantalla = enModoPantalla.EDITAR Then
                        bPlanJaExiste = GTAccesoCapaDatosSoporte.SoporteApunte.VerificaFacturaUnico(empresaPreferencia.Empresa.Idempresa, txtFactura.Text.Trim, _plan.Idplan, -1)
                    End If
                    ' A False result from VerificaFacturaUnico means the invoice number is already
                    ' in use.
                    If Not bPlanJaExiste Then
                        ' Ya existe en la base de datos esa factura
                        CampoValidacionSetError(txtFactura, TomarTextoConArgs(16011, txtFactura.Text.Trim)) 'El numero de factura <<Factura>> ya existe en la base de datos.
                        bPassedValidacion = False
                    End If
                End If

            End If

        End If

        Return bPassedValidacion

    End Function
#End Region

#Region " Manejar Aceptar "
    ''' <summary>
    ''' Es llamado cuando el software intenta aceptar los cambios 
    ''' de estado en la pantalla.
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Function Aceptar() As Boolean

        Dim bResultado As Boolean = True

        ' Modes other than AGREGAR and EDITAR save nothing and still report success.
        Select Case ModoPantalla
            Case enModoPantalla.AGREGAR : bResultado = Agregar()
            Case enModoPantalla.EDITAR : bResultado = Editar()
        End Select

        ' The change log is written only after a successful save, and it reads _plan.Idempresa and
        ' _plan.Idplan as they stand at that point.
        If bResultado Then
            ' Alertar Metodos
            CampoValidacionManejarChangeLog(_plan.Idempresa, _plan.Idplan, GTAccesoCapaDatosSoporte.enDBChangeLogArea.PLAN, "")
        End If

        Return bResultado

    End Function
#End Region

End Class
