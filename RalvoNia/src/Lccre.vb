Option Strict On
Option Explicit On

Imports System.Text
Imports System.Security.Cryptography

' -----------------------------------------------------------------------
' Lccre
' ---
' Codifica las fechas del periodo de prueba (instalacion y ultimo uso),
' los datos que se envian al servicio de licencias y comprueba los
' codigos de licencia.
' -----------------------------------------------------------------------
Public Class Lccre

#Region " Enumeraciones "

  ''' <summary>
  ''' Tipo de solicitud que se codifica con EcrCA: activacion en linea (frmLCCL), registro del
  ''' producto (frmLCCP) y autorizacion manual (frmLCAM).
  ''' </summary>
  Public Enum enTA
    TI = 1
    LCCP = 2
    Inactiva = 3
  End Enum

#End Region

#Region " Fechas de prueba: TI (instalacion) y TUVU (ultimo uso) "

  ''' <summary>
  ''' Fecha que devuelven ObtenerTI y ObtenerTUVU para un valor vacio o alterado. Su ano es anterior
  ''' a 1975, que quien llama trata como manipulacion.
  ''' </summary>
  Private Shared ReadOnly _dtFechaInvalida As Date = New Date(1900, 1, 1)

  ''' <summary>
  ''' Codifica la fecha de instalacion: 16 cifras hex de los ticks y 8 de comprobacion.
  ''' </summary>
  Public Shared Function CrearTI(ByVal dtFecha As Date) As String
    Return CrearFecha("TI", dtFecha)
  End Function

  ''' <summary>
  ''' Lee la fecha que escribio CrearTI; un valor vacio o alterado da 1/1/1900.
  ''' </summary>
  Public Shared Function ObtenerTI(ByVal strValor As String) As Date
    Return ObtenerFecha("TI", strValor)
  End Function

  ''' <summary>
  ''' Codifica la fecha de ultimo uso, con el mismo formato que CrearTI pero otra comprobacion, de
  ''' modo que un valor de TI no se lee como TUVU.
  ''' </summary>
  Public Shared Function CrearTUVU(ByVal dtFecha As Date) As String
    Return CrearFecha("TUVU", dtFecha)
  End Function

  ''' <summary>
  ''' Lee la fecha que escribio CrearTUVU; un valor vacio o alterado da 1/1/1900.
  ''' </summary>
  Public Shared Function ObtenerTUVU(ByVal strValor As String) As Date
    Return ObtenerFecha("TUVU", strValor)
  End Function

  Private Shared Function CrearFecha(ByVal strTipo As String, ByVal dtFecha As Date) As String
    Dim strTicks As String = dtFecha.Ticks.ToString("X16")
    Return strTicks & ObtenerComprobacion(strTipo, strTicks)
  End Function

  Private Shared Function ObtenerFecha(ByVal strTipo As String, ByVal strValor As String) As Date
    Dim strTicks As String = String.Empty
    Dim lTicks As Long = 0

    If strValor Is Nothing Then Return _dtFechaInvalida
    strValor = strValor.Trim.ToUpperInvariant
    If strValor.Length <> 24 OrElse Not VerificarHexValido(strValor) Then Return _dtFechaInvalida

    strTicks = strValor.Substring(0, 16)
    If strValor.Substring(16) <> ObtenerComprobacion(strTipo, strTicks) Then Return _dtFechaInvalida

    lTicks = Convert.ToInt64(strTicks, 16)
    If lTicks < Date.MinValue.Ticks OrElse lTicks > Date.MaxValue.Ticks Then Return _dtFechaInvalida

    Return New Date(lTicks)
  End Function

  ''' <summary>
  ''' Primeros 4 bytes del SHA-256 del tipo y los ticks, en hex: detecta cualquier cambio del valor.
  ''' </summary>
  Private Shared Function ObtenerComprobacion(ByVal strTipo As String, ByVal strTicks As String) As String
    Dim arrHash() As Byte = Nothing

    Using sha As SHA256 = SHA256.Create()
      arrHash = sha.ComputeHash(Encoding.UTF8.GetBytes(strTipo & ":" & strTicks))
    End Using

    Return BitConverter.ToString(arrHash, 0, 4).Replace("-", String.Empty)
  End Function

#End Region

#Region " Codigos de licencia: DcrCV / EcrCV "

  ''' <summary>
  ''' Lee la fecha de emision de un codigo de licencia: sus 16 primeras cifras hex son los ticks.
  ''' Un codigo vacio o que no es hex da 1/1/1900.
  ''' </summary>
  Public Shared Sub DcrCV(ByVal strCodigo As String, ByRef dtFecha As Date)
    Dim lTicks As Long = 0

    dtFecha = _dtFechaInvalida
    If strCodigo Is Nothing Then Exit Sub
    strCodigo = strCodigo.Trim
    If strCodigo.Length < 16 OrElse Not VerificarHexValido(strCodigo.Substring(0, 16)) Then Exit Sub

    lTicks = Convert.ToInt64(strCodigo.Substring(0, 16), 16)
    If lTicks >= Date.MinValue.Ticks AndAlso lTicks <= Date.MaxValue.Ticks Then dtFecha = New Date(lTicks)
  End Sub

  ''' <summary>
  ''' Devuelve en strCodigo el codigo de licencia que corresponde a los datos y la fecha dados, para
  ''' compararlo con el guardado. Ese codigo solo lo puede firmar quien emite las licencias, con una
  ''' clave que el programa no tiene; sin ella no hay codigo que calcular, strCodigo queda vacio y
  ''' ninguna comparacion con un codigo guardado se cumple.
  ''' </summary>
  Public Shared Sub EcrCV(ByVal strDatos As String, ByVal strClave As String, ByVal dtFecha As Date, ByRef strCodigo As String)
    strCodigo = String.Empty
  End Sub

#End Region

#Region " Datos enviados al servicio de licencias: EcrDE / DcrDE / EcrCA "

  ''' <summary>
  ''' Codifica un texto para el servicio de licencias: UTF-8 en hex.
  ''' </summary>
  Public Shared Sub EcrDE(ByVal strTexto As String, ByRef strCodificado As String)
    Dim sb As New StringBuilder()
    Dim b As Byte

    For Each b In Encoding.UTF8.GetBytes(If(strTexto, String.Empty))
      sb.Append(b.ToString("X2"))
    Next
    strCodificado = sb.ToString()
  End Sub

  ''' <summary>
  ''' Lee un texto que el servicio de licencias devuelve codificado como EcrDE. Un valor que no es
  ''' hex de longitud par lanza FormatException.
  ''' </summary>
  Public Shared Sub DcrDE(ByVal strCodificado As String, ByRef strTexto As String)
    Dim arrBytes() As Byte = Nothing
    Dim i As Integer = 0

    strCodificado = If(strCodificado, String.Empty).Trim
    If strCodificado.Length Mod 2 <> 0 OrElse Not (strCodificado.Length = 0 OrElse VerificarHexValido(strCodificado)) Then
      Throw New FormatException(strCodificado)
    End If

    ReDim arrBytes(strCodificado.Length \ 2 - 1)
    For i = 0 To arrBytes.Length - 1
      arrBytes(i) = Convert.ToByte(strCodificado.Substring(i * 2, 2), 16)
    Next
    strTexto = Encoding.UTF8.GetString(arrBytes)
  End Sub

  ''' <summary>
  ''' Arma la solicitud que se envia al servicio de licencias: tipo, e-mail, clave y equipo,
  ''' separados por "|".
  ''' </summary>
  Public Shared Sub EcrCA(ByVal tipo As enTA, ByVal strEmail As String, ByVal strClave As String, ByVal strEquipo As String, ByRef strSolicitud As String)
    strSolicitud = CInt(tipo).ToString() & "|" & If(strEmail, String.Empty).Trim & "|" & If(strClave, String.Empty).Trim & "|" & If(strEquipo, String.Empty).Trim
  End Sub

  ''' <summary>
  ''' True cuando el texto no esta vacio y solo tiene cifras hex (0-9, A-F, a-f).
  ''' </summary>
  Public Shared Function VerificarHexValido(ByVal strTexto As String) As Boolean
    Dim c As Char

    If strTexto Is Nothing OrElse strTexto.Length = 0 Then Return False
    For Each c In strTexto
      If Not Uri.IsHexDigit(c) Then Return False
    Next
    Return True
  End Function

#End Region

End Class ' de Lccre
