' Holds process-wide shared settings: one selected-company object, one connected-user object, the
' current treasury period, the application version, a ModoL value and a cached FX string. The
' company and user objects are created once, on the type's first use, and are exposed read-only,
' so other code fills them in place rather than replacing them. FX is built from the first
' processor reported by WMI.
Imports CysaTo.EntityClasses
Imports GTAccesoCapaDatosSoporte

Imports System.Management

#Region " Class SistemaPreferencias "

Public Class SistemaPreferencias


    ''' <summary>
    ''' Both instances exist from type initialisation, so readers never get Nothing here, but their
    ''' contents keep their defaults until filled elsewhere, as the user object is by LlevarUsuario.
    ''' </summary>
    Private Shared _actualEmpresaSeleccionada As EmpresaSeleccionada = New EmpresaSeleccionada
    Private Shared _actualUsuarioConectado As UsuarioConectado = New UsuarioConectado
    Private Shared _actualPeriodo As TesoreriaPeriodo = Nothing
    Private Shared _strFX As String = String.Empty
    Private Shared _modoL As enModoL = enModoL.Blq

    Private Shared _strVersionAplicacion As String = String.Empty

    Public Shared Property VersionAplicacion() As String
        Get
            Return _strVersionAplicacion
        End Get
        Set(ByVal value As String)
            _strVersionAplicacion = value
        End Set
    End Property

    Public Shared Property ActualPeriodo() As TesoreriaPeriodo
        Get
            Return _actualPeriodo
        End Get
        Set(ByVal value As TesoreriaPeriodo)
            _actualPeriodo = value
        End Set
    End Property

    Public Shared ReadOnly Property EmpresaSeleccionada() As EmpresaSeleccionada
        Get
            Return _actualEmpresaSeleccionada
        End Get
    End Property

    Public Shared ReadOnly Property UsuarioConectado() As UsuarioConectado
        Get
            Return _actualUsuarioConectado
        End Get
    End Property

    Public Shared ReadOnly Property FX() As String
        Get
            ' GetFX always returns 17 characters or the fixed fallback, never an empty string, so
            ' the WMI query runs only on first access.
            If _strFX = String.Empty Then _strFX = GetFX()
            Return _strFX
        End Get
    End Property

    Public Shared Property ModoL() As enModoL
        Get
            Return _modoL
        End Get
        Set(ByVal Value As enModoL)
            _modoL = Value
        End Set
    End Property

    Private Shared Function GetFX() As String

        'identificador-unico-pc

        Dim strValor As String = String.Empty
        Dim mcProcessor As ManagementClass = Nothing
        Dim manColl As ManagementObjectCollection = Nothing
        Dim strTemp As String = String.Empty
        Dim strProcID As String = String.Empty
        Dim strProcType As String = String.Empty
        Dim strCodigoUnico17 As String = String.Empty
        Dim i As Integer = -1

        Try

            mcProcessor = New ManagementClass("Win32_Processor")
            manColl = mcProcessor.GetInstances()

            For Each manObj As ManagementObject In manColl
                If strCodigoUnico17 = String.Empty Then
                    strProcID = CType(manObj.Properties("ProcessorID").Value, String)
                    strProcType = CType(manObj.Properties("ProcessorType").Value, String)
                    ' Only the first processor contributes. For IDs of 16 or more characters, the
                    ' hex digit at index 3 gives an index whose hex digit is the insert position;
                    ' e.g. ID 0123456789ABCDEF gives 3, then 3, and ProcessorType 3 inserted there
                    ' yields 01233456789ABCDEF.
                    If strProcID.Length >= 16 Then
                        i = Convert.ToInt32(strProcID.Substring(3, 1), 16)
                        i = Convert.ToInt32(strProcID.Substring(i, 1), 16)
                        strProcID = strProcID.Insert(i, strProcType)
                    Else
                        strProcID = strProcID.Insert(5, strProcType)
                    End If
                    strCodigoUnico17 = strCodigoUnico17 + strProcID
                End If

            Next

            ' Normalises to exactly 17 characters: shorter results are left-padded with zeros (no
            ' processors gives seventeen zeros), and longer ones are truncated.
            If strCodigoUnico17.Length < 17 Then
                strCodigoUnico17 = (Space(17 - strCodigoUnico17.Length) & strCodigoUnico17).Replace(" ", "0")
            Else
                If strCodigoUnico17.Length > 17 Then
                    strCodigoUnico17 = strCodigoUnico17.Substring(0, 17)
                End If
            End If

            Return strCodigoUnico17

        Catch ex As Exception

            ' Any WMI or conversion failure, such as a missing ProcessorID, yields this fixed
            ' value.
            Return "2AB12AB12AB12AB12"


        End Try

    End Function

End Class

#End Region
