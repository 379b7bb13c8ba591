' Creates the database by loading a SQL script embedded in this assembly and handing it to a
' helper that builds the structure and data. The result is True on success, and any error text
' comes back through the ByRef message.
Imports CysaTo.HelperClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo

Public Class SoporteBBDDCrearYActualizar

    Public Shared Function BBDDCrear(ByRef strMsjErr As String) As Boolean
        Dim bResultado As Boolean = True

        If bResultado Then
            bResultado = DalvoLio.SQLExpressAyuda.BBDDCrearEstructuraYData(GetSql("GestionTesoreria.sql"), strMsjErr)
        End If

        Return bResultado
    End Function

    ''' <summary>
    ''' The resource name is the assembly name, a dot and strName, so the script must be embedded
    ''' under exactly that name. A missing resource gives a null stream, which makes the
    ''' StreamReader constructor fail and lands in the Catch.
    ''' </summary>
    Private Shared Function GetSql(ByVal strName As String) As String

        Dim strSqlTmp As String

        Try
            Dim assembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
            Dim strData As IO.StreamReader
            Dim stream As IO.Stream
            Dim strAssemblyName = assembly.GetName
            stream = assembly.GetManifestResourceStream(strAssemblyName.Name & "." & strName)
            strData = New IO.StreamReader(stream, System.Text.Encoding.UTF8)
            strSqlTmp = strData.ReadToEnd
            strData.Dispose()
        Catch ex As Exception
            ' The new exception keeps the original message and inner exception.
            Throw New Exception(ex.Message, ex.InnerException)
        End Try

        Return strSqlTmp
    End Function

End Class
