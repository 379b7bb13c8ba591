' Reads and writes per-user settings, each stored as a string in a row keyed by an
' enDBConfigUsuarioMaster member together with a user id. ObtenerConfigUsuario fetches the row.
' When the row is missing, it returns a default and, for most keys, saves that default through
' EditarConfigUsuario so the next read finds it. EditarConfigUsuario inserts or updates the row,
' either in a transaction the caller passes or in one it opens, commits and disposes itself.
Imports CysaTo
Imports CysaTo.EntityClasses
Imports CysaTo.CollectionClasses
Imports CysaTo.HelperClasses
Imports GTAccesoCapaDatos.DatabaseSpecific
Imports SD.LLBLGen.Pro.ORMSupportClasses


Public Class SoporteConfigUsuario

    ''' <summary>
    ''' Defaults when no row exists for this user are as follows. Row height and font size give "2",
    ''' both color keys give "16711680" written as a decimal string, and the decimal symbol gives
    ''' ",". The number of decimals gives "2", the thousands symbol gives ".", Mascara gives "0",
    ''' and PresentarSimboloMoneda gives "1". Each of these is saved at once for that user.
    ''' </summary>
    Public Shared Function ObtenerConfigUsuario(ByVal DBConfigUsuarioMaster As enDBConfigUsuarioMaster, ByVal iIDUsuario As Integer) As String

        ' ###
        ' ### Parametros de entrada
        ' ###

        ' ###
        ' ### Variables
        ' ###
        Dim oConfigUsuario As ConfigUsuarioEntity = Nothing
        Dim strValor As String = String.Empty

        ' ###
        ' ### Logica 
        ' ###

        oConfigUsuario = New ConfigUsuarioEntity(DBConfigUsuarioMaster, iIDUsuario)

        ' Constructing the entity with both key parts fetches the row, and IsNew stays True when
        ' there is none.
        If Not oConfigUsuario.IsNew Then
            strValor = oConfigUsuario.ValorConfigUsuario
        Else
            Select Case DBConfigUsuarioMaster

                Case enDBConfigUsuarioMaster.AlturaDeLasFilasEnLasListas, _
                     enDBConfigUsuarioMaster.TamanoDeLaFuente
                    strValor = (2).ToString
                    EditarConfigUsuario(DBConfigUsuarioMaster, iIDUsuario, strValor)

                Case enDBConfigUsuarioMaster.ColorParaLosDiasNoLaborables
                    strValor = (16711680).ToString
                    EditarConfigUsuario(DBConfigUsuarioMaster, iIDUsuario, strValor)

                Case enDBConfigUsuarioMaster.ColorParaRemanentesNegativos
                    strValor = (16711680).ToString
                    EditarConfigUsuario(DBConfigUsuarioMaster, iIDUsuario, strValor)

                ' These two keys default to empty and are not saved, so each read keeps returning
                ' empty until a value is written.
                Case enDBConfigUsuarioMaster.UltimaEmpresaConectada, _
                     enDBConfigUsuarioMaster.UltimoPeriodoInicialDeEmpresa
                    strValor = String.Empty

                Case enDBConfigUsuarioMaster.SimboloDecimal
                    strValor = ","
                    EditarConfigUsuario(DBConfigUsuarioMaster, iIDUsuario, strValor)

                Case enDBConfigUsuarioMaster.NroDeDecimales
                    strValor = (2).ToString
                    EditarConfigUsuario(DBConfigUsuarioMaster, iIDUsuario, strValor)

                Case enDBConfigUsuarioMaster.SimboloMillares
                    strValor = "."
                    EditarConfigUsuario(DBConfigUsuarioMaster, iIDUsuario, strValor)

                Case enDBConfigUsuarioMaster.Mascara
                    strValor = (0).ToString
                    EditarConfigUsuario(DBConfigUsuarioMaster, iIDUsuario, strValor)

                Case enDBConfigUsuarioMaster.PresentarSimboloMoneda
                    strValor = (1).ToString
                    EditarConfigUsuario(DBConfigUsuarioMaster, iIDUsuario, strValor)

                ' Any key not listed returns an empty string and nothing is saved.
                Case Else
                    ' debe estar cargado
            End Select
        End If

        Return strValor

    End Function

    ''' <summary>
    ''' Writes the value for the key and user pair and creates the row when it is missing. When
    ''' trans is Nothing, the method owns a new ReadCommitted transaction and commits or rolls it
    ''' back and disposes it. A transaction passed in is only enlisted, and its outcome is left to
    ''' the caller.
    ''' </summary>
    Public Shared Sub EditarConfigUsuario(ByVal DBConfigUsuarioMaster As enDBConfigUsuarioMaster, ByVal iIDUsuario As Integer, _
                                          ByVal strValor As String, Optional ByVal trans As Transaction = Nothing)

        ' ###
        ' ### Parametros de entrada
        ' ###

        ' ###
        ' ### Variables
        ' ###
        Dim bControlaTransaction As Boolean = False
        Dim oConfigUsuario As ConfigUsuarioEntity = Nothing

        ' ### 
        ' ### Logica
        ' ###
        bControlaTransaction = False
        If trans Is Nothing Then
            trans = New Transaction(IsolationLevel.ReadCommitted, "EditarConfigConfigUsuario")
            bControlaTransaction = True
        Else
            bControlaTransaction = False
        End If
        Try
            oConfigUsuario = New ConfigUsuarioEntity(DBConfigUsuarioMaster, iIDUsuario)

            If oConfigUsuario.IsNew Then
                ' A new row needs both parts of its key, the enum's integer value and the user id,
                ' set before saving.
                oConfigUsuario.IdconfigUsuario = Convert.ToInt32(DBConfigUsuarioMaster)
                oConfigUsuario.Idusuario = iIDUsuario
            End If
            oConfigUsuario.ValorConfigUsuario = strValor
            trans.Add(oConfigUsuario)
            oConfigUsuario.Save()
            If bControlaTransaction Then
                trans.Commit()
            End If

        Catch ex As Exception

            If bControlaTransaction Then
                trans.Rollback()
            End If
            ' Any owned transaction has already been rolled back, and the caller gets a new
            ' Exception with the original message and the original's inner exception.
            Throw New Exception(ex.Message, ex.InnerException)
        Finally
            If bControlaTransaction Then
                trans.Dispose()
            End If
        End Try
    End Sub

End Class
