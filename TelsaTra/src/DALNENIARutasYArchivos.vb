#Region "Imports"

Imports System.IO
Imports System.Security.AccessControl
Imports System.Security.Principal

#End Region

''' <summary>
''' Helpers for the program's folders and shared files.
''' </summary>
Public Class DALNENIARutasYArchivos

    ''' <summary>
    ''' Creates the folder when it is missing. With bVaciarSiExiste an existing folder is emptied first.
    ''' </summary>
    Public Shared Sub CheckearYCrearCarpeta(ByVal strRutaCarpeta As String, ByVal bVaciarSiExiste As Boolean)
        If Directory.Exists(strRutaCarpeta) And bVaciarSiExiste Then
            Directory.Delete(strRutaCarpeta, True)
        End If
        If Not Directory.Exists(strRutaCarpeta) Then
            Directory.CreateDirectory(strRutaCarpeta)
        End If
    End Sub

    ''' <summary>
    ''' Access rules for a file every user of the machine shares: full control for everyone.
    ''' </summary>
    Public Shared Function ObtenerSeguridadDeArchivo() As FileSecurity
        Dim objSeguridad As New FileSecurity()

        objSeguridad.AddAccessRule(New FileSystemAccessRule(New SecurityIdentifier(WellKnownSidType.WorldSid, Nothing), _
                                                            FileSystemRights.FullControl, AccessControlType.Allow))
        Return objSeguridad
    End Function

End Class
