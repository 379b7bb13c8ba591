' Stands in for Microsoft.SqlServer.Management.Common.ServerConnection (SMO's ConnectionContext):
' the SQL Server connection string the code builds is mapped to the MariaDB stand-in named by the
' connection string "DALNENIA" of the configuration file, and scripts are run batch by batch (GO lines).
Imports System.Configuration
Imports System.Data.Common
Imports MySqlConnector

Namespace Microsoft.SqlServer.Management.Common

    ''' <summary>
    ''' Conexión a la instancia: abre, cierra y ejecuta scripts divididos por líneas GO.
    ''' </summary>
    Public Class ServerConnection
        Private _strConnectionString As String = String.Empty
        Private _objConexion As MySqlConnection = Nothing

#Region "Propiedades"
        ''' <summary>
        ''' La cadena de SQL Server tal como la arma el código; de ella sólo se toma el catálogo.
        ''' </summary>
        Public Property ConnectionString() As String
            Get
                Return _strConnectionString
            End Get
            Set(ByVal value As String)
                _strConnectionString = value
            End Set
        End Property
#End Region

#Region "Conectar / desconectar"
        Public Sub Connect()
            If _objConexion IsNot Nothing Then Exit Sub
            Dim objConexion As New MySqlConnection(ObtenerParametros().ConnectionString)
            Try
                objConexion.Open()
            Catch
                objConexion.Dispose()
                Throw
            End Try
            _objConexion = objConexion
        End Sub

        ''' <summary>
        ''' El código la llama para terminar la sesión: la conexión se cierra.
        ''' </summary>
        Public Sub Cancel()
            Disconnect()
        End Sub

        Public Sub Disconnect()
            If _objConexion IsNot Nothing Then
                _objConexion.Dispose()
                _objConexion = Nothing
            End If
        End Sub
#End Region

#Region "Ejecutar"
        ''' <summary>
        ''' Ejecuta el script lote a lote; cada lote (separado por una línea que sólo dice GO) va como
        ''' un solo comando, así un CREATE PROCEDURE con BEGIN..END pasa sin DELIMITER.
        ''' </summary>
        Public Function ExecuteNonQuery(ByVal sqlCommand As String) As Integer
            Dim intFilas As Integer = 0
            Dim blnAbriYo As Boolean = _objConexion Is Nothing
            Connect()
            Try
                For Each strLote As String In DividirEnLotes(sqlCommand)
                    Using cmd As New MySqlCommand(strLote, _objConexion)
                        intFilas += cmd.ExecuteNonQuery()
                    End Using
                Next
            Finally
                If blnAbriYo Then Disconnect()
            End Try
            Return intFilas
        End Function

        Friend Shared Function DividirEnLotes(ByVal strScript As String) As List(Of String)
            Dim lstLotes As New List(Of String)
            Dim sbLote As New System.Text.StringBuilder()
            For Each strLinea As String In strScript.Replace(vbCrLf, vbLf).Split(ChrW(10))
                If strLinea.Trim().Equals("GO", StringComparison.OrdinalIgnoreCase) Then
                    If sbLote.ToString().Trim().Length > 0 Then lstLotes.Add(sbLote.ToString())
                    sbLote.Clear()
                Else
                    sbLote.Append(strLinea).Append(vbLf)
                End If
            Next
            If sbLote.ToString().Trim().Length > 0 Then lstLotes.Add(sbLote.ToString())
            Return lstLotes
        End Function
#End Region

#Region "Uso interno"
        ''' <summary>
        ''' Ejecuta la acción con la conexión abierta, abriéndola y cerrándola si hace falta.
        ''' </summary>
        Friend Function ConConexion(Of T)(ByVal accion As Func(Of MySqlConnection, T)) As T
            Dim blnAbriYo As Boolean = _objConexion Is Nothing
            Connect()
            Try
                Return accion(_objConexion)
            Finally
                If blnAbriYo Then Disconnect()
            End Try
        End Function

        ''' <summary>
        ''' Servidor, puerto y usuario del ajuste "DALNENIA"; catálogo de "initial catalog" ("master"
        ''' es la instancia sin catálogo).
        ''' </summary>
        Friend Function ObtenerParametros() As MySqlConnectionStringBuilder
            Dim objAjuste As ConnectionStringSettings = ConfigurationManager.ConnectionStrings("DALNENIA")
            If objAjuste Is Nothing Then
                Throw New ConfigurationErrorsException("Falta la cadena de conexión ""DALNENIA"" en el archivo de configuración.")
            End If
            Dim objParametros As New MySqlConnectionStringBuilder(objAjuste.ConnectionString)
            Dim strCatalogo As String = String.Empty
            Dim objSqlServer As New DbConnectionStringBuilder()
            objSqlServer.ConnectionString = _strConnectionString
            For Each strClave As String In New String() {"initial catalog", "database"}
                If objSqlServer.ContainsKey(strClave) Then strCatalogo = objSqlServer(strClave).ToString()
            Next
            If strCatalogo.Equals("master", StringComparison.OrdinalIgnoreCase) Then strCatalogo = String.Empty
            objParametros.Database = strCatalogo
            ' Sin pool: cerrar una conexión termina su sesión en el servidor, como en SQL Server.
            objParametros.Pooling = False
            Return objParametros
        End Function
#End Region

    End Class

End Namespace
