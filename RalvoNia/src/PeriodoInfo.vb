Option Strict On
Option Explicit On

Imports CysaTo.EntityClasses
Imports GTAccesoCapaDatosSoporte
Imports MitaVo

' -----------------------------------------------------------------------
' PeriodoInfo
' ---
' Periodos (ejercicios) de una empresa: cada uno dura un ano y empieza el
' dia y mes de FechaPeriodoInicialEmpresa. El periodo en curso es el que
' contiene la fecha de hoy.
' -----------------------------------------------------------------------
Public Class PeriodoInfo

#Region " Fechas de periodo "

  ''' <summary>
  ''' Primer dia, a medianoche, del periodo que contiene dtFecha. Ejemplo: inicio 1 de abril y
  ''' fecha 15/02/2020 dan 01/04/2019. Un inicio el 29 de febrero cae el 28 en anos no bisiestos.
  ''' </summary>
  Public Shared Function ObtenerPeriodoPrimerDia(ByVal dtFecha As Date, ByVal dtFechaPeriodoInicialEmpresa As Date) As Date
    Dim dtPrimerDia As Date = Nothing
    Dim iDia As Integer = -1

    dtFecha = CalendarioInfo.ObtenerPrimerDelDia(dtFecha)
    iDia = Math.Min(dtFechaPeriodoInicialEmpresa.Day, Date.DaysInMonth(dtFecha.Year, dtFechaPeriodoInicialEmpresa.Month))
    dtPrimerDia = New Date(dtFecha.Year, dtFechaPeriodoInicialEmpresa.Month, iDia)
    If dtPrimerDia > dtFecha Then
      iDia = Math.Min(dtFechaPeriodoInicialEmpresa.Day, Date.DaysInMonth(dtFecha.Year - 1, dtFechaPeriodoInicialEmpresa.Month))
      dtPrimerDia = New Date(dtFecha.Year - 1, dtFechaPeriodoInicialEmpresa.Month, iDia)
    End If

    Return dtPrimerDia
  End Function

  ''' <summary>
  ''' Ultimo dia, a medianoche, del periodo que contiene dtFecha: un ano despues del primero menos
  ''' un dia.
  ''' </summary>
  Public Shared Function ObtenerPeriodoUltimoDia(ByVal dtFecha As Date, ByVal dtFechaPeriodoInicialEmpresa As Date) As Date
    Return ObtenerPeriodoPrimerDia(dtFecha, dtFechaPeriodoInicialEmpresa).AddYears(1).AddDays(-1)
  End Function

  ''' <summary>
  ''' Primer dia del periodo mas antiguo que se puede consultar: el periodo en curso menos
  ''' iPeriodosHistoricos anos.
  ''' </summary>
  Public Shared Function ObtenerPeriodoPrimerPrimerDia(ByVal dtFechaPeriodoInicialEmpresa As Date, ByVal iPeriodosHistoricos As Integer) As Date
    Return ObtenerPeriodoPrimerDia(Date.Today, dtFechaPeriodoInicialEmpresa).AddYears(-iPeriodosHistoricos)
  End Function

  Public Shared Function ObtenerPeriodoPrimerPrimerDia(ByVal empresa As EmpresaEntity) As Date
    Return ObtenerPeriodoPrimerPrimerDia(empresa.FechaPeriodoInicialEmpresa, empresa.PeriodosHistoricosEmpresa)
  End Function

  ''' <summary>
  ''' Ultimo dia del periodo mas lejano en estudio: el periodo que contiene dtAhora (hoy si no se da)
  ''' mas iPeriodosEnEstudio anos.
  ''' </summary>
  Public Shared Function ObtenerPeriodoUltimoUltimoDia(ByVal dtFechaPeriodoInicialEmpresa As Date, ByVal iPeriodosEnEstudio As Integer, Optional ByVal dtAhora As Date = Nothing) As Date
    If dtAhora = Nothing Then dtAhora = Date.Today
    Return ObtenerPeriodoPrimerDia(dtAhora, dtFechaPeriodoInicialEmpresa).AddYears(iPeriodosEnEstudio + 1).AddDays(-1)
  End Function

  Public Shared Function ObtenerPeriodoUltimoUltimoDia(ByVal empresa As EmpresaEntity) As Date
    Return ObtenerPeriodoUltimoUltimoDia(empresa.FechaPeriodoInicialEmpresa, empresa.PeriodosEnEstudioEmpresa)
  End Function

  ''' <summary>
  ''' Un periodo esta cerrado cuando termina antes de la fecha de saldo inicial de la empresa: sus
  ''' dias no se contabilizan. Una empresa sin entidades no tiene saldo inicial y no cierra ninguno.
  ''' </summary>
  Public Shared Function EsPeriodoCerrado(ByVal dtFecha As Date, ByVal iIdEmpresa As Integer, ByVal dtFechaPeriodoInicialEmpresa As Date) As Boolean
    Dim dtFechaSaldoInicial As Date = Nothing

    If Not ObtenerFechaSaldoInicial(iIdEmpresa, dtFechaSaldoInicial) Then Return False
    Return ObtenerPeriodoUltimoDia(dtFecha, dtFechaPeriodoInicialEmpresa) < CalendarioInfo.ObtenerPrimerDelDia(dtFechaSaldoInicial)
  End Function

  ''' <summary>
  ''' Fecha de saldo inicial de la empresa: la primera FechaInicialEntidad de sus entidades. False,
  ''' sin tocar dtFechaSaldoInicial, cuando la empresa aun no tiene entidades (bancos o cajas).
  ''' </summary>
  Public Shared Function ObtenerFechaSaldoInicial(ByVal iIdEmpresa As Integer, ByRef dtFechaSaldoInicial As Date) As Boolean
    If SoporteEntidades.ObtenerEntidadContarParaEntidadTipo(iIdEmpresa, enDBEntidadTipo.Banco, True) + _
       SoporteEntidades.ObtenerEntidadContarParaEntidadTipo(iIdEmpresa, enDBEntidadTipo.Caja, True) = 0 Then Return False

    dtFechaSaldoInicial = SoporteEmpresas.ObtenerFechaSaldoInicial(iIdEmpresa)
    Return True
  End Function

#End Region

#Region " Presentacion "

  ''' <summary>
  ''' Nombre corto del periodo que empieza en dtPeriodoPrimerDia: el ano ("2020") si empieza el 1 de
  ''' enero, o los dos anos ("2019-2020"). Con bIncluirFechas se anaden el primer y el ultimo dia.
  ''' </summary>
  Public Shared Function ObtenerPeriodoPresentacionCorto(ByVal dtPeriodoPrimerDia As Date, ByVal bIncluirFechas As Boolean) As String
    Dim strPeriodo As String = String.Empty
    Dim dtUltimoDia As Date = dtPeriodoPrimerDia.AddYears(1).AddDays(-1)

    If dtPeriodoPrimerDia.Year = dtUltimoDia.Year Then
      strPeriodo = dtPeriodoPrimerDia.Year.ToString()
    Else
      strPeriodo = dtPeriodoPrimerDia.Year.ToString() & "-" & dtUltimoDia.Year.ToString()
    End If

    If bIncluirFechas Then
      strPeriodo = strPeriodo & " (" & CalendarioInfo.ObtenerFechaCorto(dtPeriodoPrimerDia) & " - " & CalendarioInfo.ObtenerFechaCorto(dtUltimoDia) & ")"
    End If

    Return strPeriodo
  End Function

  ''' <summary>
  ''' Nombre largo del periodo que empieza en dtPeriodoPrimerDia: su primer y su ultimo dia en
  ''' formato largo.
  ''' </summary>
  Public Shared Function ObtenerPeriodoPresentacionLargo(ByVal dtPeriodoPrimerDia As Date) As String
    Return CalendarioInfo.ObtenerFechaLargo(dtPeriodoPrimerDia) & " - " & CalendarioInfo.ObtenerFechaLargo(dtPeriodoPrimerDia.AddYears(1).AddDays(-1))
  End Function

  ''' <summary>
  ''' Nombre largo del periodo que contiene dtFecha, seguido del estado (10008) cuando el periodo
  ''' esta cerrado.
  ''' </summary>
  Public Shared Function ObtenerPeriodoPresentacionIncluirEsBorrado(ByVal dtFecha As Date, ByVal iIdEmpresa As Integer, ByVal dtFechaPeriodoInicialEmpresa As Date) As String
    Dim strPeriodo As String = ObtenerPeriodoPresentacionLargo(ObtenerPeriodoPrimerDia(dtFecha, dtFechaPeriodoInicialEmpresa))

    If EsPeriodoCerrado(dtFecha, iIdEmpresa, dtFechaPeriodoInicialEmpresa) Then
      strPeriodo = strPeriodo & " (" & SoporteDeIdiomas.TomarTexto(10008) & ")"
    End If

    Return strPeriodo
  End Function

#End Region

#Region " Notificaciones "

  ''' <summary>
  ''' Un apunte tiene notificacion cuando su fecha ya llego y sigue pendiente o retrasado, la misma
  ''' regla que SoporteNotificaciones.ObtenerApuntesConNotificaciones.
  ''' </summary>
  Public Shared Function ApunteTieneNotificacion(ByVal apunte As ApunteEntity) As Boolean
    If apunte Is Nothing Then Return False
    Return CalendarioInfo.ObtenerPrimerDelDia(apunte.FechaApunte) <= Date.Today AndAlso _
           (apunte.IdapunteEstatus = CInt(enDBApunteEstatus.Pendiente) OrElse apunte.IdapunteEstatus = CInt(enDBApunteEstatus.Retrasado))
  End Function

  ''' <summary>
  ''' Primer dia del periodo del apunte con notificacion mas antiguo de la empresa; 1/1/1900 cuando
  ''' no hay ninguno.
  ''' </summary>
  Public Shared Function ObtenerPrimerPeriodoTieneNotificacionePrimerDia(ByVal iIdEmpresa As Integer, ByVal dtFechaPeriodoInicialEmpresa As Date) As Date
    Dim apunte As ApunteEntity = SoporteNotificaciones.ObtenerPrimerApunteConNotificacione(iIdEmpresa)

    If apunte Is Nothing Then Return New Date(1900, 1, 1)
    Return ObtenerPeriodoPrimerDia(apunte.FechaApunte, dtFechaPeriodoInicialEmpresa)
  End Function

#End Region

End Class ' de PeriodoInfo
