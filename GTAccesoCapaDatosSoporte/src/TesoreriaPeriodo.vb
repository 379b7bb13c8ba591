' Builds a year of treasury days for one company. The constructor creates one TesoreriaDia per
' calendar day from the given start, fills the days with the apuntes from
' SoporteApunte.ObtenerApuntes, then loads the daily cobro, pago, banco and caja rows from
' SoporteEmpresas.ObtenerEmpresaSaldoYRemanente. The days live in a list whose index is the day
' offset from the start, and IndexDeFecha turns any date into a position. Add, edit and delete
' route an apunte to its day by FechaApunte, and the ObtenerPeriodo functions walk an inclusive
' date range day by day to sum or collect.
Imports System.Collections.Generic
Imports CysaTo.EntityClasses
Imports CysaTo.CollectionClasses
Imports System.Data

Public Class TesoreriaPeriodo
    Public Enum enPeriodoTipo
        Historico = 1
        EnCurso = 2
        EnEstudio = 3
    End Enum
    '-----------------------------------------------------------------------------------
    Private _lsDia As List(Of TesoreriaDia) = Nothing
    ''' <summary>
    ''' Both dates are held without a time of day, and the period runs inclusively from the first to
    ''' the last.
    ''' </summary>
    Private _dtFechaPeriodoInicialDia As Date = Date.MinValue
    Private _dtFechaPeriodoUltimoDia As Date = Date.MinValue
    Private _empresa As EmpresaEntity = Nothing
    ''' <summary>
    ''' Holds 365 or 366 once set, and equals _lsDia.Count after InicializarPeriodo.
    ''' </summary>
    Private _iNroDiasEnEstePeriodo As Integer = -1

    Public Sub New(dtFechaPeriodoInicialDia As Date, empresa As EmpresaEntity)
        ' These fields are set before InicializarPeriodo because it reads the dates, the day count
        ' and _empresa.
        _dtFechaPeriodoInicialDia = CDate(dtFechaPeriodoInicialDia.ToShortDateString)
        _dtFechaPeriodoUltimoDia = _dtFechaPeriodoInicialDia.AddYears(1).AddDays(-1)
        ' Counts the days up to the same date a year later: 366 when a 29 February falls in the
        ' span, otherwise 365.
        _iNroDiasEnEstePeriodo = Convert.ToInt32(DateDiff(DateInterval.Day, _dtFechaPeriodoInicialDia, _dtFechaPeriodoInicialDia.AddYears(1)))
        _empresa = empresa
        InicializarPeriodo()
    End Sub

    Private Sub InicializarPeriodo()
        Dim apunte As ApunteEntity = Nothing
        Dim apuntes As ApunteCollection = Nothing
        Dim dia As Integer = 0
        '-------------------------------------------
        apunte = Nothing
        '------------------------------
        _lsDia = New List(Of TesoreriaDia)
        '-----------------------------------
        For dia = 0 To _iNroDiasEnEstePeriodo - 1
            ' Entry i of the list is the start plus i days, and every index lookup relies on this
            ' order.
            _lsDia.Add(New TesoreriaDia(_dtFechaPeriodoInicialDia.AddDays(dia)))
        Next
        '-------------------------------
        apuntes = SoporteApunte.ObtenerApuntes(_empresa.Idempresa, _dtFechaPeriodoInicialDia, _dtFechaPeriodoUltimoDia)
        For Each apunte In apuntes
            ' IndexDeFecha clamps, so an apunte dated outside the period would land on the first
            ' or last day.
            dia = IndexDeFecha(apunte.FechaApunte)
            ' Throws if two apuntes on the same day share an Idapunte.
            _lsDia(dia).AgregarApunte(apunte)
        Next
        '--------------------------------------
        LlevarEmpresaSaldoYRemanente()
    End Sub


    Public Sub LlevarEmpresaSaldoYRemanente()
        ' Reloads the figures for every day of the period.
        LlevarEmpresaSaldoYRemanente(_dtFechaPeriodoInicialDia)
    End Sub
    Public Sub LlevarEmpresaSaldoYRemanente(dtFechaInicial As Date)
        Dim dtSaldoYRemanente As DataTable = Nothing
        Dim rw As DataRow
        Dim dia As Integer = 0
        '--------------------------
        If (Date.Compare(dtFechaInicial, _dtFechaPeriodoInicialDia) < 0) Then
            dtFechaInicial = _dtFechaPeriodoInicialDia
        ElseIf (Date.Compare(dtFechaInicial, _dtFechaPeriodoUltimoDia) > 0) Then
            Return
        End If
        '-----------------------------------
        dtSaldoYRemanente = SoporteEmpresas.ObtenerEmpresaSaldoYRemanente(_empresa.Idempresa, dtFechaInicial, _dtFechaPeriodoUltimoDia)
        For Each rw In dtSaldoYRemanente.Rows
            dia = IndexDeFecha(CDate(rw("Fecha")))
            _lsDia(dia).InitializeEmpresaSaldoYRemanente(CDbl(rw("Cobro")), CDbl(rw("Pago")), CDbl(rw("Banco")), CDbl(rw("Caja")))
        Next


    End Sub

    Public ReadOnly Property Dias As List(Of TesoreriaDia)
        Get
            Return _lsDia
        End Get
    End Property

    ''' <summary>
    ''' Unlike IndexDeFecha this does not clamp: a date one day before the start gives offset -1 and
    ''' returns Nothing.
    ''' </summary>
    Default Public ReadOnly Property Dia(dtFechaDia As Date) As TesoreriaDia
        Get
            Dim tesoreriaDia As TesoreriaDia
            Dim iDia As Integer = 0
            '----------------------------------------

            tesoreriaDia = Nothing
            '---------------------------------------
            iDia = Convert.ToInt32(DateDiff(DateInterval.Day, _dtFechaPeriodoInicialDia, CDate(dtFechaDia.ToShortDateString)))
            If iDia >= 0 And iDia < _lsDia.Count Then
                tesoreriaDia = _lsDia(iDia)
            End If
            '--------------------------------
            Return tesoreriaDia
        End Get
    End Property

    Public ReadOnly Property FechaPeriodoInicialDia As Date
        Get
            Return _dtFechaPeriodoInicialDia
        End Get
    End Property

    Public ReadOnly Property FechaPeriodoUltimoDia As Date
        Get
            Return _dtFechaPeriodoUltimoDia
        End Get
    End Property

    ''' <summary>
    ''' Empties each day and then the list, after which Dias is empty and Dia returns Nothing for
    ''' every date.
    ''' </summary>
    Public Sub Clear()
        Dim tesoreriaDia As TesoreriaDia = Nothing
        '-----------------------------------------------------------
        For Each tesoreriaDia In _lsDia
            tesoreriaDia.Clear()
        Next
        _lsDia.Clear()
    End Sub

    ''' <summary>
    ''' Does nothing when FechaApunte lies outside the period; otherwise removes by Idapunte from
    ''' that day, and an id that isn't there is ignored.
    ''' </summary>
    Public Sub EliminarExisteApunte(apunte As ApunteEntity)
        Dim dia As Integer = -1
        '--------------------------------------------------
        If (Date.Compare(apunte.FechaApunte, _dtFechaPeriodoInicialDia) >= 0) And _
           (Date.Compare(apunte.FechaApunte, _dtFechaPeriodoUltimoDia) <= 0) Then
            dia = IndexDeFecha(apunte.FechaApunte)
            _lsDia(dia).EliminarApunte(apunte)
        End If
    End Sub

    ''' <summary>
    ''' dtOriginalFecha is the day the apunte was filed under. With the same date it is replaced in
    ''' place; otherwise it is removed from the old day and added to the new one, each step only
    ''' when that date lies inside the period, so moving out of the period removes it and moving in
    ''' adds it.
    ''' </summary>
    Public Sub EditarExisteApunte(apunte As ApunteEntity, dtOriginalFecha As Date)
        Dim dia As Integer = -1
        '---------------------------------------------------------
        If (Date.Compare(apunte.FechaApunte, dtOriginalFecha) = 0) Then
            'el apunte se queda en el mismo periodo y en el mismo mes del año
            If (Date.Compare(apunte.FechaApunte, _dtFechaPeriodoInicialDia) >= 0) And _
               (Date.Compare(apunte.FechaApunte, _dtFechaPeriodoUltimoDia) <= 0) Then
                dia = IndexDeFecha(apunte.FechaApunte)
                _lsDia(dia).EditarExisteApunte(apunte)
            End If
        Else
            'cambio de periodo o de dia del mes
            If (Date.Compare(dtOriginalFecha, _dtFechaPeriodoInicialDia) >= 0) And _
               (Date.Compare(dtOriginalFecha, _dtFechaPeriodoUltimoDia) <= 0) Then
                dia = IndexDeFecha(dtOriginalFecha)
                _lsDia(dia).EliminarApunte(apunte)
            End If
            '------------------------------------------------------
            If (Date.Compare(apunte.FechaApunte, _dtFechaPeriodoInicialDia) >= 0) And _
               (Date.Compare(apunte.FechaApunte, _dtFechaPeriodoUltimoDia) <= 0) Then
                dia = IndexDeFecha(apunte.FechaApunte)
                ' Throws if the new day already holds this Idapunte.
                _lsDia(dia).AgregarApunte(apunte)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Apuntes dated outside the period are ignored.
    ''' </summary>
    Public Sub AgregarApunte(apunte As ApunteEntity)
        Dim iDia As Integer = -1
        '----------------------------------------------
        If (Date.Compare(apunte.FechaApunte, _dtFechaPeriodoInicialDia) >= 0) And _
           (Date.Compare(apunte.FechaApunte, _dtFechaPeriodoUltimoDia) <= 0) Then
            iDia = IndexDeFecha(apunte.FechaApunte)
            _lsDia(iDia).AgregarApunte(apunte)
        End If
    End Sub

    ''' <summary>
    ''' Sums Cobro over the inclusive range. A start after the end gives 0, and a date outside the
    ''' period maps to the nearest end day, so that day is added once for each such date.
    ''' </summary>
    Public Function ObtenerPeriodoCobro(dtFechaInicial As Date, dtFechaUltimo As Date) As Double
        Dim dblTotalCobro As Double = -1
        Dim dtFechaItera As Date
        Dim iDia As Integer = -1
        '---------------------------------------------------
        dtFechaItera = Nothing
        '--------------------------
        dtFechaItera = dtFechaInicial
        dblTotalCobro = 0
        While Date.Compare(dtFechaItera, dtFechaUltimo) <= 0
            iDia = IndexDeFecha(dtFechaItera)
            dblTotalCobro = dblTotalCobro + _lsDia(iDia).Cobro
            dtFechaItera = dtFechaItera.AddDays(1)
        End While
        Return dblTotalCobro
    End Function

    ''' <summary>
    ''' Walks the range the same way as ObtenerPeriodoCobro, summing Pago.
    ''' </summary>
    Public Function ObtenerPeriodoPago(dtFechaInicial As Date, dtFechaUltimo As Date) As Double
        Dim dblTotalPago As Double = -1
        Dim dtFechaItera As Date
        Dim iDia As Integer = -1
        '---------------------------------------------------
        dtFechaItera = Nothing
        '--------------------------
        dtFechaItera = dtFechaInicial
        dblTotalPago = 0
        While Date.Compare(dtFechaItera, dtFechaUltimo) <= 0
            iDia = IndexDeFecha(dtFechaItera)
            dblTotalPago = dblTotalPago + _lsDia(iDia).Pago
            dtFechaItera = dtFechaItera.AddDays(1)
        End While
        Return dblTotalPago
    End Function

    Public Function ObtenerPeriodoNotificaciones(dtFechaInicial As Date, dtFechaUltimo As Date) As Integer
        Dim dtFechaItera As Date
        Dim iDia As Integer
        Dim iTotalNotificaciones As Integer = -1
        '-----------------------------------
        iDia = -1
        dtFechaItera = Nothing
        '------------------------------
        dtFechaItera = dtFechaInicial
        iTotalNotificaciones = 0
        ' Days after today have no notifications, so the walk stops at today; NroNotificaciones
        ' also returns 0 for today itself.
        If (Date.Compare(dtFechaUltimo, Date.Today) > 0) Then
            dtFechaUltimo = Date.Today
        End If
        While Date.Compare(dtFechaItera, dtFechaUltimo) <= 0
            iDia = IndexDeFecha(dtFechaItera)
            iTotalNotificaciones = iTotalNotificaciones + _lsDia(iDia).NroNotificaciones
            dtFechaItera = dtFechaItera.AddDays(1)
        End While
        '----------------------------------------------------------------------------
        Return iTotalNotificaciones
    End Function


    Public Function ObtenerPeriodoApuntes() As List(Of ApunteEntity)
        Return ObtenerPeriodoApuntes(_dtFechaPeriodoInicialDia, _dtFechaPeriodoUltimoDia)
    End Function

    ''' <summary>
    ''' Collects in date order, one day's apuntes after another; within a day the order follows the
    ''' dictionary.
    ''' </summary>
    Public Function ObtenerPeriodoApuntes(dtFechaInicial As Date, dtFechaUltimo As Date) As List(Of ApunteEntity)
        Dim dtFechaItera As Date
        Dim iDia As Integer
        Dim lsApunte As List(Of ApunteEntity) = Nothing
        '-----------------------------------
        iDia = -1
        dtFechaItera = Nothing
        '------------------------------
        dtFechaItera = dtFechaInicial
        lsApunte = New List(Of ApunteEntity)
        While Date.Compare(dtFechaItera, dtFechaUltimo) <= 0
            iDia = IndexDeFecha(dtFechaItera)
            lsApunte.AddRange(_lsDia(iDia).Apuntes)
            dtFechaItera = dtFechaItera.AddDays(1)
        End While
        '----------------------------------------------------------------------------
        Return lsApunte
    End Function

    ''' <summary>
    ''' Gives the offset in whole days from the first day, after dropping the time of day, clamped
    ''' to 0 through count-1. For example, the tenth day after the start gives 10, and any date
    ''' before the start gives 0.
    ''' </summary>
    Private Function IndexDeFecha(ByVal dtFecha As Date) As Integer
        Dim iDia As Integer = -1
        '-----------------------------------------------
        iDia = Convert.ToInt32(DateDiff(DateInterval.Day, _dtFechaPeriodoInicialDia, CDate(dtFecha.ToShortDateString)))
        If (iDia < 0) Then
            iDia = 0
        ElseIf iDia > _iNroDiasEnEstePeriodo - 1 Then
            iDia = _iNroDiasEnEstePeriodo - 1
        End If
        Return iDia
    End Function
End Class
