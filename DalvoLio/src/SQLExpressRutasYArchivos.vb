''' <summary>
''' Paths are cached in shared fields. They are rebuilt only when NombreProducto is set or a
''' cached value is empty.
''' </summary>
Public Class SQLExpressRutasYArchivos
    Private Shared _strNombreProducto As String = "Indefinido"
    Private Shared _strRutaDALNENIAArchivosCompartidos As String = String.Empty
    Private Shared _strRutaProductoArchivosCompartidos As String = String.Empty

    ''' <summary>
    ''' Al cambiar el nombre del producto, recaculamos todas las carpetas.
    ''' </summary>
    Public Shared WriteOnly Property NombreProducto() As String
        Set(ByVal value As String)
            ' The DALNENIA path is rebuilt first because the product path is built from it.
            _strNombreProducto = value

            ObtenerRutaDALNENIAArchivosCompartidos()
            ObtenerRutaProductoArchivosCompartidos()
        End Set
    End Property
    ''' <summary>
    ''' Regresamos la ruta de la carpeta DALNENIA.
    ''' </summary>
    Public Shared ReadOnly Property RutaDALNENIAArchivosCompartidos() As String
        Get
            If _strRutaDALNENIAArchivosCompartidos = String.Empty Then
                ObtenerRutaDALNENIAArchivosCompartidos()
            End If
            Return _strRutaDALNENIAArchivosCompartidos
        End Get
    End Property

    ''' <summary>
    ''' Regresamos la ruta donde está el producto.
    ''' </summary>
    Public Shared ReadOnly Property RutaProductoArchivosCompartidos() As String
        Get
            ' If this is read before NombreProducto is set, it yields the "Indefinido" folder
            ' and keeps it until NombreProducto is set.
            If _strRutaProductoArchivosCompartidos = String.Empty Then
                ObtenerRutaProductoArchivosCompartidos()
            End If
            Return _strRutaProductoArchivosCompartidos
        End Get
    End Property

    ''' <summary>
    ''' Regresamos la ruta donde están los backups de las Bases de Datos.
    ''' </summary>
    ''' <remarks>Regresamos la ruta de los backups de bases de datos.</remarks>
    Public Shared ReadOnly Property RutaBBDDBackups() As String
        Get
            ' Not cached, so it always follows the current product path. For example,
            ' "C:\Datos" gives "C:\Datos\DALNENIA\Control y Gestion de Tesoreria\BBDDBackups".
            Return RutaProductoArchivosCompartidos() & "\BBDDBackups"
        End Get
    End Property

    ''' <summary>
    ''' Para asegurarnos de que la estructura de la carpeta esté instalada.
    ''' </summary>
    Public Shared Function AsegurarEstructuraCarpetaCorrecta(ByRef strMsjErr As String) As Boolean
        ' Parent folders are created before their children. The first failure stops the rest
        ' and leaves its message in strMsjErr.
        Dim bSigo As Boolean = True

        ' Nos aseguramos que la carpeta DALNENIA exista
        If bSigo Then
            Try
                TelsaTra.DALNENIARutasYArchivos.CheckearYCrearCarpeta(RutaDALNENIAArchivosCompartidos, False)
            Catch ex As Exception
                strMsjErr = TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
                bSigo = False
            End Try
        End If

        ' Nos aseguramos que la carpeta del producto exista
        If bSigo Then
            Try
                TelsaTra.DALNENIARutasYArchivos.CheckearYCrearCarpeta(RutaProductoArchivosCompartidos, False)
            Catch ex As Exception
                strMsjErr = TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
                bSigo = False
            End Try
        End If

        ' Nos aseguramos que la carpeta BBDDBackups exista
        If bSigo Then
            Try
                TelsaTra.DALNENIARutasYArchivos.CheckearYCrearCarpeta(RutaBBDDBackups, False)
            Catch ex As Exception
                strMsjErr = TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
                bSigo = False
            End Try
        End If

        Return bSigo
    End Function


    Private Shared Sub ObtenerRutaDALNENIAArchivosCompartidos()
        Dim strTMP As String = String.Empty

        strTMP = TelsaTra.RutaEspecial.ObtenerArchivosCompartidos().Trim

        ' The separator is added only if missing, so "C:\Datos" and "C:\Datos\" both give
        ' "C:\Datos\DALNENIA".
        If Not strTMP.EndsWith("\") Then
            strTMP &= "\"
        End If
        _strRutaDALNENIAArchivosCompartidos = strTMP & "DALNENIA"
    End Sub

    Private Shared Sub ObtenerRutaProductoArchivosCompartidos()
        _strRutaProductoArchivosCompartidos = RutaDALNENIAArchivosCompartidos & "\" & _strNombreProducto
    End Sub
End Class
