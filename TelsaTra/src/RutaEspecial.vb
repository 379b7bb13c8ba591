''' <summary>
''' Resolves well-known folders: the all-users shared documents folder with fallbacks, plus the
''' Program Files and common application data folders through Environment.GetFolderPath.
''' </summary>
Public Class RutaEspecial
    Private Declare Function SHGetFolderPath Lib "shell32.dll" Alias "SHGetFolderPath" (ByVal hwndOwner As IntPtr, ByVal nFolder As Integer, ByVal hToken As IntPtr, ByVal dwFlags As Integer, ByVal pszPath As Text.StringBuilder) As Integer

    Public Shared Function ObtenerArchivosCompartidos() As String
        Dim pathsSharedFiles As Text.StringBuilder
        Dim path As String = String.Empty

        Const CSIDL_COMMON_DOCUMENTS As Integer = 46

        pathsSharedFiles = Nothing

        Try
            pathsSharedFiles = New Text.StringBuilder(260) '260 = MAX_PATH
            ' The returned HRESULT is ignored, and success is judged only by whether the buffer
            ' received non-blank text.
            SHGetFolderPath(IntPtr.Zero, CSIDL_COMMON_DOCUMENTS, IntPtr.Zero, 0, pathsSharedFiles)
            ' Fallback order is shared documents first, then the current user's Personal folder,
            ' then the literal C:\ if even that lookup throws.
            If pathsSharedFiles.ToString.Trim.Length > 0 Then
                path = pathsSharedFiles.ToString
            Else
                'no resultase sobre compartido
                path = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            End If
        Catch ex As Exception
            ' Also used when the shell32 call itself throws, for example if the entry point cannot
            ' be loaded.
            Try
                path = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            Catch ex2 As Exception
                'si hubiera un error, quiere decir que la aplicacion no esta en un puesto de trabajo
                path = "C:\"
            End Try
        End Try
        ObtenerArchivosCompartidos = path
    End Function

    Public Shared Function ObtenerCarpetaArchivoDeProgramas() As String
        Return Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
    End Function

    Public Shared Function ObtenerCarpetaDataDeAplicacion() As String
        Return Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
    End Function
End Class
