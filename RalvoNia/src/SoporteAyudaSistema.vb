Option Strict On
Option Explicit On

Imports System.Threading
Imports CysaTo
Imports System.Collections.Generic
Imports GTAccesoCapaDatosSoporte
Imports MitaVo


' -----------------------------------------------------------------------
' DDBBBackupSetInfo
' ---
' Objeto a ligar con los items de listas, arboles, etc., contiene información
' de backup files de la Base de Datos, con su tamaño.
' -----------------------------------------------------------------------
Public Class DDBBBackupSetInfo

  '
  ' para manejar los miembros
  Private _strNombre As String = String.Empty
  Private _strDescripcion As String = String.Empty
  Private _lSize As Long = -1
  Private _iNroArchivo As Integer = -1

  ' -----------------------------------------------------------------------
  ' constructor parametrizado
  ' -----------------------------------------------------------------------
  Public Sub New(ByVal strNombre As String, ByVal strDescripcion As String, ByVal lSize As Long, ByVal iNroArchivo As Integer)
    _strNombre = strNombre
    _lSize = lSize
    _strDescripcion = strDescripcion
    _iNroArchivo = iNroArchivo
  End Sub

  Public ReadOnly Property Nombre() As String
    Get
      Return _strNombre
    End Get
  End Property

  Public ReadOnly Property Descripcion() As String
    Get
      Return _strDescripcion
    End Get
  End Property

  Public ReadOnly Property Size() As Long
    Get
      Return _lSize
    End Get
  End Property

  Public ReadOnly Property NroArchivo() As Integer
    Get
      Return _iNroArchivo
    End Get
  End Property

  ''' <summary>
  ''' Picks the unit by binary thresholds: under 1024 bytes, then KB, MB and GB. Negative sizes
  ''' fall into the byte branch. Sizes of 1024 GB or more match no branch and return an empty
  ''' string.
  ''' </summary>
  Public ReadOnly Property SizeAsString() As String
    Get

      Dim strSize As String = String.Empty
      Dim lKB As Double

      lKB = -1

      If _lSize < 1024 Then
        strSize = _lSize.ToString + " B"
      ElseIf _lSize < 1048576 Then
        ' Convert.ToInt32 rounds to the nearest whole number, with ties going to even, rather
        ' than truncating. For example, 1536 bytes is 1.5 KB and shows as 2 KB, and 2560 bytes
        ' is 2.5 KB and also shows as 2 KB.
        lKB = _lSize / 1024
        ' convertimos a entero para quitar los decimales
        strSize = (Convert.ToInt32(lKB)).ToString + " KB"
      ElseIf _lSize < 1073741824 Then
        lKB = _lSize / 1048576
        ' MB and GB keep two decimals, and the decimal separator comes from the current culture.
        ' For example, 1572864 bytes shows as 1.5 MB.
        strSize = (Math.Round(lKB, 2)).ToString + " MB"
      ElseIf _lSize < 1099511627776 Then
        lKB = _lSize / 1073741824 '1024 MB
        strSize = (Math.Round(lKB, 2)).ToString + " GB"
      End If

      Return strSize

    End Get
  End Property

End Class ' de DDBBBackupSetInfo


' -----------------------------------------------------------------------
' AyudaGeneral
' ---
' Para funciones utiles de uso general
' -----------------------------------------------------------------------
Public Class AyudaGeneral

  ''' <summary>
  ''' Returns the localized yes/no text. The IDs must stay in step with
  ''' ObtenerBooleanComoIdiomaID.
  ''' </summary>
  Public Shared Function ObtenerBooleanComoString(ByVal bObjetivo As Boolean) As String
    If bObjetivo Then
      Return SoporteDeIdiomas.TomarTexto(3004) ' SI
    Else
      Return SoporteDeIdiomas.TomarTexto(3005) ' NO
    End If
  End Function

  ' -----------------------------------------------------------------------
  ' para convertir el objetivo a alguno de estos dos idiomaID:
  '       3004 - SI
  '       3005 - NO
  ' -----------------------------------------------------------------------
  Public Shared Function ObtenerBooleanComoIdiomaID(ByVal bObjetivo As Boolean) As Integer
    If bObjetivo Then
      Return 3004 ' SI
    Else
      Return 3005 ' NO
    End If
  End Function

  ''' <summary>
  ''' Each call returns a new list holding only -1, so a caller that changes its list does not
  ''' affect any other caller.
  ''' </summary>
  Public Shared Function CrearListaDeIntegerConValorMenosUno() As List(Of Integer)
    Dim lstDeInteger As List(Of Integer) = Nothing
    ' 2C.. a partir de .Net 2.0.. !!
    lstDeInteger = New List(Of Integer)()
    lstDeInteger.Add(-1)

    Return lstDeInteger
  End Function

End Class ' de AyudaGeneral


' -----------------------------------------------------------------------
' CalendarioInfo
' -----------------------------------------------------------------------
Public Class CalendarioInfo

  ''' <summary>
  ''' Text 6200 receives three arguments in this order: the two-digit day, the long month name and
  ''' the year. For example, day 5 becomes "05".
  ''' </summary>
  Public Shared Function ObtenerFechaLargo(ByVal dtFecha As Date) As String
    Dim strFechaLargo As String = String.Empty
    Dim iIDIdioma As Integer = 6200 ' formato de string para fechas
    Dim arrStr(2) As String

    arrStr(0) = Format$(dtFecha.Day, "#00")
    arrStr(1) = CalendarioInfo.ObtenerMesDelAnoLargo(dtFecha.Month)
    arrStr(2) = dtFecha.Year.ToString()
    strFechaLargo = SoporteDeIdiomas.TomarTextoConArgs(iIDIdioma, arrStr)
    Return strFechaLargo
  End Function

  Public Shared Function ObtenerFechaCorto(ByVal dtFecha As Date) As String
    Dim strFechaCorto As String = String.Empty
    ' The format pattern is the localized text 6201, so the output follows the active language's
    ' entry.
    strFechaCorto = Format$(dtFecha, SoporteDeIdiomas.TomarTexto(6201))
    Return strFechaCorto
  End Function

  Public Shared Function ObtenerFechaMuyCorto(ByVal dtFecha As Date) As String
    Dim strFechaCorto As String = String.Empty
    strFechaCorto = Format$(dtFecha, SoporteDeIdiomas.TomarTexto(6203))
    Return strFechaCorto
  End Function

  Public Shared Function ObtenerFechaCortoYTiempo(ByVal dtFecha As Date) As String
    Dim strFechaCorto As String = String.Empty
    ' Date and time use separate patterns, 6201 and 6202, joined by a single space.
    ' ObtenerFechaLargoYTiempo joins its parts with " - " instead.
    strFechaCorto = Format$(dtFecha, SoporteDeIdiomas.TomarTexto(6201)) + " " + Format$(dtFecha, SoporteDeIdiomas.TomarTexto(6202))
    Return strFechaCorto
  End Function

  Public Shared Function ObtenerFechaLargoYTiempo(ByVal dtFecha As Date) As String
    Dim strFechaLargo As String = String.Empty
    strFechaLargo = ObtenerFechaLargo(dtFecha) + " - " + Format$(dtFecha, SoporteDeIdiomas.TomarTexto(6202))
    Return strFechaLargo
  End Function

  ''' <summary>
  ''' Short names use the odd IDs 6001 to 6013, each one above the matching long name. The IDs
  ''' follow the week from Monday to Sunday.
  ''' </summary>
  Public Shared Function ObtenerDiaDeLaSemanaCorto(ByVal diaDeLaSemana As System.DayOfWeek) As String
    Dim strDia As String = String.Empty

    Select Case diaDeLaSemana
      Case System.DayOfWeek.Monday
        strDia = SoporteDeIdiomas.TomarTexto(6001) ' Lun
      Case System.DayOfWeek.Tuesday
        strDia = SoporteDeIdiomas.TomarTexto(6003) ' Mar
      Case System.DayOfWeek.Wednesday
        strDia = SoporteDeIdiomas.TomarTexto(6005) ' Mie 
      Case System.DayOfWeek.Thursday
        strDia = SoporteDeIdiomas.TomarTexto(6007) ' Jue
      Case System.DayOfWeek.Friday
        strDia = SoporteDeIdiomas.TomarTexto(6009) ' Vie
      Case System.DayOfWeek.Saturday
        strDia = SoporteDeIdiomas.TomarTexto(6011) ' Sab
      Case System.DayOfWeek.Sunday
        strDia = SoporteDeIdiomas.TomarTexto(6013) ' Dom
    End Select
    Return strDia
  End Function

  Public Shared Function ObtenerDiaDeLaSemanaLargo(ByVal diaDeLaSemana As System.DayOfWeek) As String
    Dim strDia As String = String.Empty

    Select Case diaDeLaSemana
      Case System.DayOfWeek.Monday
        strDia = SoporteDeIdiomas.TomarTexto(6000) ' Lunes
      Case System.DayOfWeek.Tuesday
        strDia = SoporteDeIdiomas.TomarTexto(6002) ' Martes
      Case System.DayOfWeek.Wednesday
        strDia = SoporteDeIdiomas.TomarTexto(6004) ' Miercoles 
      Case System.DayOfWeek.Thursday
        strDia = SoporteDeIdiomas.TomarTexto(6006) ' Jueves
      Case System.DayOfWeek.Friday
        strDia = SoporteDeIdiomas.TomarTexto(6008) ' Viernes
      Case System.DayOfWeek.Saturday
        strDia = SoporteDeIdiomas.TomarTexto(6010) ' Sabado
      Case System.DayOfWeek.Sunday
        strDia = SoporteDeIdiomas.TomarTexto(6012) ' Domingo
    End Select
    Return strDia
  End Function

  ''' <summary>
  ''' Short IDs are 6101 + 2 × (month - 1), so March is 6105. A month outside 1 to 12 returns an
  ''' empty string.
  ''' </summary>
  Public Shared Function ObtenerMesDelAnoCorto(ByVal iMesDelAno As Integer) As String
    Dim strMes As String = String.Empty

    Select Case iMesDelAno
      Case 1
        strMes = SoporteDeIdiomas.TomarTexto(6101) ' Ene
      Case 2
        strMes = SoporteDeIdiomas.TomarTexto(6103) ' Feb
      Case 3
        strMes = SoporteDeIdiomas.TomarTexto(6105) ' Mar
      Case 4
        strMes = SoporteDeIdiomas.TomarTexto(6107) ' Abr
      Case 5
        strMes = SoporteDeIdiomas.TomarTexto(6109) ' May
      Case 6
        strMes = SoporteDeIdiomas.TomarTexto(6111) ' Jun
      Case 7
        strMes = SoporteDeIdiomas.TomarTexto(6113) ' Jul
      Case 8
        strMes = SoporteDeIdiomas.TomarTexto(6115) ' Ago
      Case 9
        strMes = SoporteDeIdiomas.TomarTexto(6117) ' Sep
      Case 10
        strMes = SoporteDeIdiomas.TomarTexto(6119) ' Oct
      Case 11
        strMes = SoporteDeIdiomas.TomarTexto(6121) ' Nov
      Case 12
        strMes = SoporteDeIdiomas.TomarTexto(6123) ' Dic
    End Select
    Return strMes
  End Function

  ''' <summary>
  ''' Long IDs are 6100 + 2 × (month - 1), so March is 6104. A month outside 1 to 12 returns an
  ''' empty string.
  ''' </summary>
  Public Shared Function ObtenerMesDelAnoLargo(ByVal iMesDelAno As Integer) As String
    Dim strMes As String = String.Empty

    Select Case iMesDelAno
      Case 1
        strMes = SoporteDeIdiomas.TomarTexto(6100) ' Enero
      Case 2
        strMes = SoporteDeIdiomas.TomarTexto(6102) ' Feb
      Case 3
        strMes = SoporteDeIdiomas.TomarTexto(6104) ' Mar
      Case 4
        strMes = SoporteDeIdiomas.TomarTexto(6106) ' Abr
      Case 5
        strMes = SoporteDeIdiomas.TomarTexto(6108) ' May
      Case 6
        strMes = SoporteDeIdiomas.TomarTexto(6110) ' Jun
      Case 7
        strMes = SoporteDeIdiomas.TomarTexto(6112) ' Jul
      Case 8
        strMes = SoporteDeIdiomas.TomarTexto(6114) ' Ago
      Case 9
        strMes = SoporteDeIdiomas.TomarTexto(6116) ' Sep
      Case 10
        strMes = SoporteDeIdiomas.TomarTexto(6118) ' Oct
      Case 11
        strMes = SoporteDeIdiomas.TomarTexto(6120) ' Nov
      Case 12
        strMes = SoporteDeIdiomas.TomarTexto(6122) ' Dic
    End Select
    Return strMes
  End Function

  ''' <summary>
  ''' Returns the same ID that ObtenerMesDelAnoLargo looks up, or -1 for a month outside 1 to 12.
  ''' </summary>
  Public Shared Function ObtenerMesDelAnoLargoIDIdioma(ByVal iMesDelAno As Integer) As Integer
    Dim iIDIdioma As Integer = -1

    Select Case iMesDelAno
      Case 1
        iIDIdioma = 6100 ' Enero
      Case 2
        iIDIdioma = 6102 ' Feb
      Case 3
        iIDIdioma = 6104 ' Mar
      Case 4
        iIDIdioma = 6106 ' Abr
      Case 5
        iIDIdioma = 6108 ' May
      Case 6
        iIDIdioma = 6110 ' Jun
      Case 7
        iIDIdioma = 6112 ' Jul
      Case 8
        iIDIdioma = 6114 ' Ago
      Case 9
        iIDIdioma = 6116 ' Sep
      Case 10
        iIDIdioma = 6118 ' Oct
      Case 11
        iIDIdioma = 6120 ' Nov
      Case 12
        iIDIdioma = 6122 ' Dic
    End Select

    Return iIDIdioma
  End Function

  ''' <summary>
  ''' Round-trips through the short date string, which drops the time part and leaves midnight.
  ''' Both the formatting and the parsing use the current culture.
  ''' </summary>
  Public Shared Function ObtenerPrimerDelDia(ByVal dtFecha As Date) As Date
    ' para eliminar las horas, minutos, segundos, etc
    Return CDate(dtFecha.ToShortDateString)
  End Function

  ''' <summary>
  ''' Starts at midnight and adds 23 h, 59 min, 59 s and 999 ms, giving 23:59:59.999 of the same
  ''' day.
  ''' </summary>
  Public Shared Function ObtenerUltimoDelDia(ByVal dtFecha As Date) As Date

    Dim dtUltimoDelDia As DateTime = Nothing
    ' quitamos todas las horas, minutos, segundos, etc
    dtUltimoDelDia = CalendarioInfo.ObtenerPrimerDelDia(dtFecha)
    ' agregamos las horas restantes
    dtUltimoDelDia = dtUltimoDelDia.AddHours(23)
    dtUltimoDelDia = dtUltimoDelDia.AddMinutes(59)
    dtUltimoDelDia = dtUltimoDelDia.AddSeconds(59)
    dtUltimoDelDia = dtUltimoDelDia.AddMilliseconds(999)
    Return dtUltimoDelDia
  End Function

  ''' <summary>
  ''' Weeks start on Monday whatever the culture, so a Sunday goes back six days and a Saturday
  ''' five. The result is at midnight.
  ''' </summary>
  Public Shared Function ObtenerPrimerDiaDelSemana(ByVal dtFecha As Date) As Date
    Dim dtPrimerDiaDelSemana As DateTime = Nothing

    ' ahora buscamos el primer día de la semana, según el formato de calendario
    Select Case dtFecha.DayOfWeek
      Case System.DayOfWeek.Sunday
        dtPrimerDiaDelSemana = dtFecha.AddDays(-6)
      Case System.DayOfWeek.Monday
        dtPrimerDiaDelSemana = dtFecha
      Case System.DayOfWeek.Tuesday
        dtPrimerDiaDelSemana = dtFecha.AddDays(-1)
      Case System.DayOfWeek.Wednesday
        dtPrimerDiaDelSemana = dtFecha.AddDays(-2)
      Case System.DayOfWeek.Thursday
        dtPrimerDiaDelSemana = dtFecha.AddDays(-3)
      Case System.DayOfWeek.Friday
        dtPrimerDiaDelSemana = dtFecha.AddDays(-4)
      Case System.DayOfWeek.Saturday
        dtPrimerDiaDelSemana = dtFecha.AddDays(-5)
    End Select
    ' quitamos la hora, minutos segundos
    Return CalendarioInfo.ObtenerPrimerDelDia(dtPrimerDiaDelSemana)
  End Function

  ''' <summary>
  ''' Weeks end on Sunday, so a Monday moves forward six days. The result is that Sunday at
  ''' midnight; pass it to ObtenerUltimoDelDia to reach the end of that day.
  ''' </summary>
  Public Shared Function ObtenerUltimoDiaDelSemana(ByVal dtFecha As Date) As Date
    Dim dtPrimerDiaDelSemana As DateTime = Nothing

    ' ahora buscamos el último día de la semana, según el formato de calendario
    Select Case dtFecha.DayOfWeek
      Case System.DayOfWeek.Sunday
        dtPrimerDiaDelSemana = dtFecha
      Case System.DayOfWeek.Monday
        dtPrimerDiaDelSemana = dtFecha.AddDays(6)
      Case System.DayOfWeek.Tuesday
        dtPrimerDiaDelSemana = dtFecha.AddDays(5)
      Case System.DayOfWeek.Wednesday
        dtPrimerDiaDelSemana = dtFecha.AddDays(4)
      Case System.DayOfWeek.Thursday
        dtPrimerDiaDelSemana = dtFecha.AddDays(3)
      Case System.DayOfWeek.Friday
        dtPrimerDiaDelSemana = dtFecha.AddDays(2)
      Case System.DayOfWeek.Saturday
        dtPrimerDiaDelSemana = dtFecha.AddDays(1)
    End Select
    ' quitamos la hora, minutos segundos
    Return CalendarioInfo.ObtenerPrimerDelDia(dtPrimerDiaDelSemana)
  End Function

  ''' <summary>
  ''' Returns day 1 of the same month and year at midnight.
  ''' </summary>
  Public Shared Function ObtenerPrimerDiaDelMes(ByVal dtFecha As Date) As Date
    ' NOTA -> Calendario: podemos enviar un cultureInfo para obtener el primer día
    ' pero lo hacemos manual y no lo usamos
    Dim dtPrimerDia As DateTime = New DateTime(dtFecha.Year, dtFecha.Month, 1)
    Return CalendarioInfo.ObtenerPrimerDelDia(dtPrimerDia)
  End Function

  Public Shared Function ObtenerUltimoDiaDelMes(ByVal dtFecha As Date) As Date
    Dim dtUltimoDelMes As Date = Nothing
    ' Starting from day 1 keeps AddMonths from clamping, so adding one month and removing one
    ' day gives the right last day for any month length. From the first of February this lands
    ' on 28 or 29 February. December rolls into the next year and back to the 31st. The result
    ' is at midnight.
    dtUltimoDelMes = CalendarioInfo.ObtenerPrimerDiaDelMes(dtFecha)
    ' sumamos un mes al dia, y restamos un día
    ' para obtener el ultimo día del mes que deseamos el ultimo dia
    dtUltimoDelMes = dtUltimoDelMes.AddMonths(1).AddDays(-1)
    Return dtUltimoDelMes
  End Function


End Class ' de CalendarioInfo


''' <summary>
''' Holds a start date and an end date. The constructor does not check that the start comes before
''' the end.
''' </summary>
Public Class FechaInicialUltimo
  '
  ' para manejar los miembros
  Private _dtFechaInicial As Date = Nothing
  Private _dtFechaUltimo As Date = Nothing

  ' -----------------------------------------------------------------------
  ' constructor parametrizado
  ' -----------------------------------------------------------------------
  Public Sub New(ByVal dtFechaInicial As Date, ByVal dtFechaUltimo As Date)
    _dtFechaInicial = dtFechaInicial
    _dtFechaUltimo = dtFechaUltimo
  End Sub

  Public ReadOnly Property FechaInicial() As Date
    Get
      Return _dtFechaInicial
    End Get
  End Property

  Public ReadOnly Property FechaUltimo() As Date
    Get
      Return _dtFechaUltimo
    End Get
  End Property

End Class

' -----------------------------------------------------------------------
' BaseThread
' ---
' Basicamente será utilizado para implementar clases que se utilizan 
' dentro de un invokeRequired
' -----------------------------------------------------------------------
Public MustInherit Class BaseThread

  '
  ' para manejar los miembros
  Private _bBaseThreadCorriendo As Boolean = True
  ''' <summary>
  ''' Because BaseThreadCorriendo starts True and this starts False, a new task reads as running
  ''' and unsuccessful until it reports otherwise.
  ''' </summary>
  Private _bBaseThreadExitoso As Boolean = False
  Private _strMsjError As String = String.Empty
  Private _strMsjResultado As String = String.Empty
  ''' <summary>
  ''' One lock guards all four values. Each get or set is atomic on its own, but reading two
  ''' properties one after the other is not a consistent snapshot.
  ''' </summary>
  Private _lockSimple As New System.Threading.ReaderWriterLock


  ' -----------------------------------------------------------------------
  ' Para manejar la salida
  ' -----------------------------------------------------------------------
  Public Property BaseThreadCorriendo() As Boolean
    Get
      Dim bReturn As Boolean = False
      Try
        ' Waits with no timeout. Any exception is swallowed, and the getter then returns False.
        _lockSimple.AcquireReaderLock(-1) ' Timeout.Infinite
        bReturn = _bBaseThreadCorriendo
      Catch ex As Exception
        ' Empty
      Finally
        _lockSimple.ReleaseReaderLock()
      End Try
      Return bReturn
    End Get
    Set(ByVal value As Boolean)
      Try
        ' A writer waits until every reader has released the lock. If the set fails, the
        ' previous value stays.
        _lockSimple.AcquireWriterLock(-1) ' Timeout.Infinite
        _bBaseThreadCorriendo = value
      Catch ex As Exception
        ' Empty
      Finally
        _lockSimple.ReleaseWriterLock()
      End Try
    End Set
  End Property

  ' -----------------------------------------------------------------------
  ' Para manejar el resultado
  ' -----------------------------------------------------------------------
  Public Property BaseThreadExitoso() As Boolean
    Get
      Dim bReturn As Boolean = False
      Try
        _lockSimple.AcquireReaderLock(-1) ' Timeout.Infinite
        bReturn = _bBaseThreadExitoso
      Catch ex As Exception
        ' Empty
      Finally
        _lockSimple.ReleaseReaderLock()
      End Try
      Return bReturn
    End Get
    Set(ByVal value As Boolean)
      Try
        _lockSimple.AcquireWriterLock(-1) ' Timeout.Infinite
        _bBaseThreadExitoso = value
      Catch ex As Exception
        ' Empty
      Finally
        _lockSimple.ReleaseWriterLock()
      End Try
    End Set
  End Property

  ' -----------------------------------------------------------------------
  ' Para manejar el error
  ' -----------------------------------------------------------------------
  Public Property MsjError() As String
    Get
      ' If the read fails, an empty string is returned.
      Dim strReturn As String = String.Empty
      Try
        _lockSimple.AcquireReaderLock(-1) ' Timeout.Infinite
        strReturn = _strMsjError
      Catch ex As Exception
        ' Empty
      Finally
        _lockSimple.ReleaseReaderLock()
      End Try
      Return strReturn
    End Get
    Set(ByVal value As String)
      Try
        _lockSimple.AcquireWriterLock(-1) ' Timeout.Infinite
        _strMsjError = value
      Catch ex As Exception
        ' Empty
      Finally
        _lockSimple.ReleaseWriterLock()
      End Try
    End Set
  End Property

  ' -----------------------------------------------------------------------
  ' Para manejar el resultado un cuadroMensaje
  ' -----------------------------------------------------------------------
  Public Property MsjResultado() As String
    Get
      Dim strReturn As String = String.Empty
      Try
        _lockSimple.AcquireReaderLock(-1) ' Timeout.Infinite
        strReturn = _strMsjResultado
      Catch ex As Exception
        ' Empty
      Finally
        _lockSimple.ReleaseReaderLock()
      End Try
      Return strReturn
    End Get
    Set(ByVal value As String)
      Try
        _lockSimple.AcquireWriterLock(-1) ' Timeout.Infinite
        _strMsjResultado = value
      Catch ex As Exception
        ' Empty
      Finally
        _lockSimple.ReleaseWriterLock()
      End Try
    End Set
  End Property

  ' -----------------------------------------------------------------------
  ' Punto de entrada del hilo: New Thread(AddressOf obj.IniciarThread).
  ' Cada clase derivada lo sobreescribe para hacer su trabajo, dejar
  ' BaseThreadExitoso, MsjError y MsjResultado, y poner BaseThreadCorriendo
  ' en False al terminar. La base no tiene trabajo que hacer: solo termina.
  ' -----------------------------------------------------------------------
  Public Overridable Sub IniciarThread()
    BaseThreadCorriendo = False
  End Sub

  ''' <summary>
  ''' Runs a derived class's task: running while it works, then successful, or unsuccessful with
  ''' the innermost exception's message in MsjError.
  ''' </summary>
  Protected Sub EjecutarTarea(ByVal tarea As Action)
    BaseThreadCorriendo = True
    Try
      tarea()
      BaseThreadExitoso = True
    Catch ex As Exception
      BaseThreadExitoso = False
      MsjError = TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
    End Try
    BaseThreadCorriendo = False
  End Sub

End Class

' -----------------------------------------------------------------------
' ImporteCampo
' ---
' Se utiliza para manejar los items de un importe externo
' -----------------------------------------------------------------------
Public Class ImporteCampo
  '
  ' para manejar los miembros
  Private _strNombreItem As String = String.Empty
  Private _strItemKey As String = String.Empty
  Private _iMaxLength As Integer = -1
  Private _bEsRequirido As Boolean = False
  ''' <summary>
  ''' EnUso is the only value that can change after construction. Constructors without bEnUso
  ''' leave it False, and those without itemTag leave the tag as Nothing.
  ''' </summary>
  Private _bEnUso As Boolean = False
  Private _itemTag As Object = Nothing

  ' -----------------------------------------------------------------------
  ' constructor parametrizado
  ' el item aun no se utiliza en ningun lado ( se carga de otro release/empresa/version )
  ' -----------------------------------------------------------------------
  Public Sub New(ByVal strNombreItem As String, ByVal strItemKey As String, ByVal iMaxLength As Integer, ByVal bEsRequirido As Boolean)
    _strNombreItem = strNombreItem
    _strItemKey = strItemKey
    _iMaxLength = iMaxLength
    _bEsRequirido = bEsRequirido
  End Sub

  ' -----------------------------------------------------------------------
  ' constructor parametrizado
  ' se puede especificar si aun se utiliza o ya dejo de utilizarse
  ' -----------------------------------------------------------------------
  Public Sub New(ByVal strNombreItem As String, ByVal strItemKey As String, ByVal iMaxLength As Integer, ByVal bEsRequirido As Boolean, ByVal bEnUso As Boolean)
    _strNombreItem = strNombreItem
    _strItemKey = strItemKey
    _iMaxLength = iMaxLength
    _bEsRequirido = bEsRequirido
    _bEnUso = bEnUso
  End Sub

  ' -----------------------------------------------------------------------
  ' constructor parametrizado
  ' el item aun no se utiliza en ningun lado ( se carga de otro release/empresa/version )
  ' -----------------------------------------------------------------------
  Public Sub New(ByVal strNombreItem As String, ByVal strItemKey As String, ByVal iMaxLength As Integer, ByVal bEsRequirido As Boolean, ByVal itemTag As Object)
    _strNombreItem = strNombreItem
    _strItemKey = strItemKey
    _iMaxLength = iMaxLength
    _bEsRequirido = bEsRequirido
    _itemTag = itemTag
  End Sub

  ' -----------------------------------------------------------------------
  ' constructor parametrizado
  ' se puede especificar si aun se utiliza o ya dejo de utilizarse
  ' -----------------------------------------------------------------------
  Public Sub New(ByVal strNombreItem As String, ByVal strItemKey As String, ByVal iMaxLength As Integer, ByVal bEsRequirido As Boolean, ByVal bEnUso As Boolean, ByVal itemTag As Object)
    _strNombreItem = strNombreItem
    _strItemKey = strItemKey
    _iMaxLength = iMaxLength
    _bEsRequirido = bEsRequirido
    _bEnUso = bEnUso
    _itemTag = itemTag
  End Sub

  Public ReadOnly Property NombreItem() As String
    Get
      Return _strNombreItem
    End Get
  End Property

  Public ReadOnly Property ItemKey() As String
    Get
      Return _strItemKey
    End Get
  End Property

  Public ReadOnly Property MaxLength() As Integer
    Get
      Return _iMaxLength
    End Get
  End Property

  Public ReadOnly Property EsRequirido() As Boolean
    Get
      Return _bEsRequirido
    End Get
  End Property

  Public Property EnUso() As Boolean
    Get
      Return _bEnUso
    End Get
    Set(ByVal value As Boolean)
      _bEnUso = value
    End Set
  End Property

  Public ReadOnly Property ItemTag() As Object
    Get
      Return _itemTag
    End Get
  End Property

End Class ' de ImporteCampo


' -----------------------------------------------------------------------
' Class que se utiliza para dejar el toolbar de este item no ofrezca 
' la alternativa de Costumice in Quick Access Toolbar
' -----------------------------------------------------------------------
Public Class UltraToolBarRemoveCostumizeQuickAccessToolbarButton
  Implements Infragistics.Win.IUIElementCreationFilter

  ''' <summary>
  ''' Removes the quick customize element from the ribbon caption area, stopping at the first
  ''' match. iCtr advances only when no element was removed at that index.
  ''' </summary>
  Public Sub AfterCreateChildElements(ByVal parent As Infragistics.Win.UIElement) Implements Infragistics.Win.IUIElementCreationFilter.AfterCreateChildElements
    Dim iCtr As Integer = 0
    If TypeOf parent Is Infragistics.Win.UltraWinToolbars.RibbonCaptionAreaUIElement Then
      Do While iCtr < parent.ChildElements.Count
        If TypeOf parent.ChildElements(iCtr) Is Infragistics.Win.UltraWinToolbars.QatQuickCustomizeToolUIElement Then
          parent.ChildElements.RemoveAt(iCtr)
          Exit Do
        Else
          iCtr += 1
        End If
      Loop
    End If
  End Sub

  ''' <summary>
  ''' Returning False lets the control create its child elements as usual before
  ''' AfterCreateChildElements runs.
  ''' </summary>
  Public Function BeforeCreateChildElements(ByVal parent As Infragistics.Win.UIElement) As Boolean Implements Infragistics.Win.IUIElementCreationFilter.BeforeCreateChildElements
    Return False
  End Function

End Class 'de UltraToolBarRemoveCostumizeQuickAccessToolbarButton
