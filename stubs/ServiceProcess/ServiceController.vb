' Stand-in for System.ServiceProcess.ServiceController (Mono's throws NotImplementedException), as
' TelsaTra.DALNENIAServicios uses it. The one service is MSSQL$DALNENIA, the database stand-in: Running
' while it accepts TCP connections at the host and port of the connection string "DALNENIA" in the
' program's configuration, Stopped otherwise. Start and Stop change nothing; the status stays as measured.
Imports System.Configuration
Imports System.Data.Common

Namespace System.ServiceProcess

    ''' <summary>
    ''' Same numeric values as the framework's: TelsaTra casts them onto its own enum.
    ''' </summary>
    Public Enum ServiceControllerStatus
        Stopped = 1
        StartPending = 2
        StopPending = 3
        Running = 4
        ContinuePending = 5
        PausePending = 6
        Paused = 7
    End Enum

    Public Class ServiceController
        Implements IDisposable

        Private Const SERVICIO_BBDD As String = "MSSQL$DALNENIA"
        Private Const CONEXION_NOMBRE As String = "DALNENIA"

        Private _strServiceName As String
        Private _blnEstatusLeido As Boolean = False
        Private _estatus As ServiceControllerStatus

        Public Sub New(ByVal strNombre As String)
            _strServiceName = strNombre
        End Sub

        Public Shared Function GetServices() As ServiceController()
            Return New ServiceController() {New ServiceController(SERVICIO_BBDD)}
        End Function

        Public ReadOnly Property ServiceName() As String
            Get
                Return _strServiceName
            End Get
        End Property

        ''' <summary>
        ''' Measured on first read and kept until Refresh, like the framework's.
        ''' </summary>
        Public ReadOnly Property Status() As ServiceControllerStatus
            Get
                If Not _blnEstatusLeido Then
                    _estatus = MedirEstatus()
                    _blnEstatusLeido = True
                End If
                Return _estatus
            End Get
        End Property

        Public Sub Refresh()
            _blnEstatusLeido = False
        End Sub

        Public Sub Start()
            ComprobarExiste()
        End Sub

        Public Sub [Stop]()
            ComprobarExiste()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        Private Sub ComprobarExiste()
            If Not String.Equals(_strServiceName, SERVICIO_BBDD, StringComparison.OrdinalIgnoreCase) Then
                Throw New InvalidOperationException("Service " & _strServiceName & " was not found on computer '.'.")
            End If
        End Sub

        Private Function MedirEstatus() As ServiceControllerStatus
            Dim cadena As ConnectionStringSettings
            Dim constructor As New DbConnectionStringBuilder()
            Dim strHost As String
            Dim intPuerto As Integer

            ComprobarExiste()
            cadena = ConfigurationManager.ConnectionStrings(CONEXION_NOMBRE)
            If cadena Is Nothing Then
                Throw New InvalidOperationException("Connection string " & CONEXION_NOMBRE & " is missing from the configuration.")
            End If
            constructor.ConnectionString = cadena.ConnectionString
            strHost = CStr(constructor("Server"))
            intPuerto = CInt(constructor("Port"))

            Using cliente As New System.Net.Sockets.TcpClient()
                Try
                    If cliente.ConnectAsync(strHost, intPuerto).Wait(2000) AndAlso cliente.Connected Then
                        Return ServiceControllerStatus.Running
                    End If
                Catch ex As AggregateException
                End Try
            End Using
            Return ServiceControllerStatus.Stopped
        End Function

    End Class

End Namespace
