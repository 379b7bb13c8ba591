' Holds one calendar day of treasury data: the apuntes dated that day, keyed by Idapunte, and the
' day's cobro, pago, banco and caja figures, which InitializeEmpresaSaldoYRemanente loads later.
' Apuntes are added, replaced or removed one at a time. The list view, the totals and the
' notification count are all computed from that state on each read.
Imports System.Collections.Generic
Imports CysaTo.EntityClasses

Public Class TesoreriaDia
    ''' <summary>
    ''' Keyed by Idapunte, so a day holds at most one apunte per id.
    ''' </summary>
    Private _dicApunte As Dictionary(Of Integer, ApunteEntity) = Nothing
    Private _dtFecha As Date = Date.MinValue
    Private _dtCobro As Double = 0
    Private _dtPago As Double = 0
    Private _dtBanco As Double = 0
    Private _dtCaja As Double = 0


    Public Sub New(dtFecha As Date)
        ' The round trip through the short date string drops the time of day, so Fecha compares
        ' equal to other date-only values such as Date.Today.
        _dtFecha = CDate(dtFecha.ToShortDateString)
        '-----------------------------------------------------------
        _dicApunte = New Dictionary(Of Integer, ApunteEntity)
    End Sub

    ''' <summary>
    ''' The figures stay 0 until this is called; TesoreriaPeriodo calls it once for each row it gets
    ''' for this day.
    ''' </summary>
    Public Sub InitializeEmpresaSaldoYRemanente(dtCobro As Double, dtPago As Double, dtBanco As Double, dtCaja As Double)
        Me._dtCobro = dtCobro
        Me._dtPago = dtPago
        Me._dtBanco = dtBanco
        Me._dtCaja = dtCaja
    End Sub

    Public ReadOnly Property Apuntes As List(Of ApunteEntity)
        Get
            ' A new list is built on each read, so callers can change it without touching the
            ' dictionary.
            Dim lsApunte As List(Of ApunteEntity) = New List(Of ApunteEntity)
            '-----------------------------------------------------------------
            lsApunte.AddRange(_dicApunte.Values)
            Return lsApunte
        End Get
    End Property

    Public ReadOnly Property Fecha As Date
        Get
            Return Me._dtFecha
        End Get
    End Property

    Public ReadOnly Property Cobro As Double
        Get
            Return Me._dtCobro
        End Get
    End Property

    Public ReadOnly Property Pago As Double
        Get
            Return Me._dtPago
        End Get
    End Property

    Public ReadOnly Property DiaTotal As Double
        Get
            Return _dtCobro + _dtPago
        End Get
    End Property

    Public ReadOnly Property Banco As Double
        Get
            Return Me._dtBanco
        End Get
    End Property

    Public ReadOnly Property Caja As Double
        Get
            Return Me._dtCaja
        End Get
    End Property

    Public ReadOnly Property Remanente As Double
        Get
            ' Banco plus Caja; for example, 1000 and 250 give 1250.
            Return Me._dtBanco + Me._dtCaja
        End Get
    End Property

    Public Sub Clear()
        _dicApunte.Clear()
    End Sub

    Public Sub AgregarApunte(apunte As ApunteEntity)
        ' Dictionary.Add throws ArgumentException when an apunte with the same Idapunte is already
        ' here; EditarExisteApunte replaces it instead.
        _dicApunte.Add(apunte.Idapunte, apunte)
    End Sub

    Public Sub EditarExisteApunte(apunte As ApunteEntity)
        If (_dicApunte.ContainsKey(apunte.Idapunte)) Then
            _dicApunte(apunte.Idapunte) = apunte
        Else
            _dicApunte.Add(apunte.Idapunte, apunte)
        End If
    End Sub

    Public Sub EliminarApunte(apunte As ApunteEntity)
        Dim bExist As Boolean = False
        '----------------------------
        If (_dicApunte.ContainsKey(apunte.Idapunte)) Then
            _dicApunte.Remove(apunte.Idapunte)
        End If
    End Sub

    'retorna el número de notificaciones de este dia
    Public Function NroNotificaciones() As Integer
        Dim itApunte As ApunteEntity = Nothing
        Dim iValue As Integer = -1
        '-------------------------------------------
        itApunte = Nothing
        iValue = 0
        ' Only days strictly before today count; today and later days return 0.
        If Date.Compare(_dtFecha, CDate(Date.Today.ToShortDateString)) < 0 Then
            'rango de fechas que vale la pena examinar

            For Each itApunte In _dicApunte.Values
                ' Counts Pendiente and Rechazado; every alias in enDBApunteEstatus that shares one
                ' of those two values counts too.
                If itApunte.IdapunteEstatus = enDBApunteEstatus.Pendiente Or _
                   itApunte.IdapunteEstatus = enDBApunteEstatus.Rechazado Then
                    iValue = iValue + 1
                End If
            Next
        End If
        Return iValue
    End Function
End Class
