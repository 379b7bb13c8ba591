' Stands in for Microsoft.SqlServer.Management.Smo.Server, Database and their collections and enums,
' over the MariaDB stand-in (a SQL Server database is a MariaDB catalog).
Imports Microsoft.SqlServer.Management.Common
Imports MySqlConnector

Namespace Microsoft.SqlServer.Management.Smo

    ''' <summary>
    ''' La instancia: su conexión, sus bases de datos y el corte de sesiones.
    ''' </summary>
    Public Class Server
        Private ReadOnly _objConexion As New ServerConnection()
        Private ReadOnly _objBasesDeDatos As DatabaseCollection

        ''' <summary>
        ''' La instancia es la del ajuste "DALNENIA".
        ''' </summary>
        Public Sub New()
            _objBasesDeDatos = New DatabaseCollection(Me)
        End Sub

        ''' <summary>
        ''' El nombre de instancia (".\DALNENIA") no cambia a dónde se conecta: lo dice el ajuste.
        ''' </summary>
        Public Sub New(ByVal serverName As String)
            Me.New()
        End Sub

        Public ReadOnly Property ConnectionContext() As ServerConnection
            Get
                Return _objConexion
            End Get
        End Property

        Public ReadOnly Property Databases() As DatabaseCollection
            Get
                Return _objBasesDeDatos
            End Get
        End Property

        ''' <summary>
        ''' Termina todas las sesiones abiertas sobre la base de datos (salvo la propia).
        ''' </summary>
        Public Sub KillAllProcesses(ByVal databaseName As String)
            _objConexion.ConConexion(Of Integer)(
                Function(cn)
                    Dim lstIds As New List(Of Long)
                    Using cmd As New MySqlCommand("SELECT ID FROM information_schema.PROCESSLIST WHERE DB = @bd AND ID <> CONNECTION_ID()", cn)
                        cmd.Parameters.AddWithValue("@bd", databaseName)
                        Using dr As MySqlDataReader = cmd.ExecuteReader()
                            While dr.Read()
                                lstIds.Add(Convert.ToInt64(dr(0)))
                            End While
                        End Using
                    End Using
                    For Each lngId As Long In lstIds
                        Using cmd As New MySqlCommand("KILL CONNECTION " & lngId.ToString(), cn)
                            Try
                                cmd.ExecuteNonQuery()
                            Catch ex As MySqlException When ex.ErrorCode = MySqlErrorCode.NoSuchThread
                                ' La sesión terminó sola entre la consulta y el KILL.
                            End Try
                        End Using
                    Next
                    Return lstIds.Count
                End Function)
        End Sub
    End Class

    ''' <summary>
    ''' Las bases de datos de la instancia, por nombre.
    ''' </summary>
    Public Class DatabaseCollection
        Private ReadOnly _objServidor As Server

        Friend Sub New(ByVal objServidor As Server)
            _objServidor = objServidor
        End Sub

        ''' <summary>
        ''' La base de datos de ese nombre, o Nothing si la instancia no la tiene.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal name As String) As Database
            Get
                Dim blnExiste As Boolean = _objServidor.ConnectionContext.ConConexion(Of Boolean)(
                    Function(cn)
                        Using cmd As New MySqlCommand("SELECT COUNT(*) FROM information_schema.SCHEMATA WHERE SCHEMA_NAME = @bd", cn)
                            cmd.Parameters.AddWithValue("@bd", name)
                            Return Convert.ToInt64(cmd.ExecuteScalar()) > 0
                        End Using
                    End Function)
                If blnExiste Then Return New Database(_objServidor, name)
                Return Nothing
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Una base de datos (un catálogo de MariaDB).
    ''' </summary>
    Public Class Database
        Private ReadOnly _strNombre As String

        Friend Sub New(ByVal objServidor As Server, ByVal strNombre As String)
            _strNombre = strNombre
        End Sub

        Public ReadOnly Property Name() As String
            Get
                Return _strNombre
            End Get
        End Property

        ''' <summary>
        ''' MariaDB no tiene este paso: no hace nada.
        ''' </summary>
        Public Sub Shrink(ByVal percentFreeSpace As Integer, ByVal shrinkMethod As ShrinkMethod)
        End Sub

        ''' <summary>
        ''' MariaDB no tiene este paso: no hace nada.
        ''' </summary>
        Public Sub TruncateLog()
        End Sub
    End Class

    Public Enum ShrinkMethod
        [Default] = 0
        NoTruncate = 1
        TruncateOnly = 2
        EmptyFile = 3
    End Enum

    Public Enum RecoveryModel
        Simple = 3
        BulkLogged = 2
        Full = 1
    End Enum

End Namespace
