' Reads and writes system-wide settings, each stored as a string in a row whose key is the integer
' value of an enDBConfigSistema member. ObtenerConfigSistemaItem fetches the row. When no row
' exists, it returns a default, and for keys with a non-empty default it saves that default
' through EditarConfigSistemaItem so later reads find a stored row. EditarConfigSistemaItem
' inserts or updates the row, either inside a transaction the caller passes or inside one it
' opens, commits and disposes itself.
Imports CysaTo
Imports CysaTo.EntityClasses
Imports CysaTo.CollectionClasses
Imports CysaTo.HelperClasses
Imports GTAccesoCapaDatos.DatabaseSpecific
Imports SD.LLBLGen.Pro.ORMSupportClasses


Public Class SoporteConfigSistema

    ''' <summary>
    ''' Returns the stored value, or a default when no row exists. The listed text settings give an
    ''' empty string and nothing is written. SMTPPuerto gives "25", UltimoArchivoRespaldoReescrito
    ''' gives "1", and the two flag keys give "0", and these three cases also save the default. Any
    ''' other key without a row returns an empty string and nothing is saved.
    ''' </summary>
    Public Shared Function ObtenerConfigSistemaItem(ByVal DBconfigSistema As enDBConfigSistema) As String

        ' ###
        ' ### Parametros de entrada
        ' ###

        ' ###
        ' ### Variables
        ' ###
        Dim oConfigSistema As ConfigSistemaEntity = Nothing
        Dim strValor As String = String.Empty

        ' ###
        ' ### Logica 
        ' ###

        oConfigSistema = New ConfigSistemaEntity(DBconfigSistema)

        ' Building the entity from the key fetches the row, and IsNew stays True when no row
        ' matched.
        If Not oConfigSistema.IsNew Then
            strValor = oConfigSistema.ValorConfigSistema
        Else
            Select Case DBconfigSistema

                Case enDBConfigSistema.InicialesUltimoUsuarioConectado, _
                     enDBConfigSistema.IdiomaUltimoUsuarioConectado, _
                     enDBConfigSistema.SMTPServer, _
                     enDBConfigSistema.SMTPCuenta, _
                     enDBConfigSistema.SMTPContrasena, _
                     enDBConfigSistema.UltimoArchivoRespaldo, _
                     enDBConfigSistema.UltimoArchivoRespaldoDescripcion, _
                     enDBConfigSistema.UltimoArchivoImportacionAplicacione, _
                     enDBConfigSistema.UltimoArchivoImportacionTipo, _
                     enDBConfigSistema.UltimoArchivoImportacionSeperador, _
                     enDBConfigSistema.UltimoArchivoImportacionRuta

                    strValor = String.Empty

                Case enDBConfigSistema.SMTPPuerto
                    strValor = (25).ToString
                    ' No transaction is passed, so the default is saved in a transaction of its
                    ' own, which means a read can write to the database.
                    EditarConfigSistemaItem(DBconfigSistema, strValor)

                Case enDBConfigSistema.UltimoArchivoRespaldoReescrito
                    strValor = (1).ToString
                    EditarConfigSistemaItem(DBconfigSistema, strValor)

                Case enDBConfigSistema.UltimoArchivoRespaldoEnviadoPorEmail, _
                     enDBConfigSistema.SMTPAutentificacion
                    strValor = (0).ToString
                    EditarConfigSistemaItem(DBconfigSistema, strValor)

                Case Else
                    ' debe estar cargado
            End Select
        End If

        Return strValor

    End Function

    ''' <summary>
    ''' Sets the value for the key and creates the row when it is absent. When trans is Nothing, the
    ''' method owns a new ReadCommitted transaction and commits or rolls it back and disposes it. A
    ''' transaction passed in is only enlisted, so committing, rolling back and disposing it stay
    ''' with the caller.
    ''' </summary>
    Public Shared Sub EditarConfigSistemaItem(ByVal DBConfigSistema As enDBConfigSistema, _
                                              ByVal strValor As String, Optional ByVal trans As Transaction = Nothing)

        ' ###
        ' ### Parametros de entrada
        ' ###

        ' ###
        ' ### Variables
        ' ###
        Dim bControlaTransaction As Boolean = False
        Dim oConfigSistema As ConfigSistemaEntity = Nothing

        ' ### 
        ' ### Logica
        ' ###
        bControlaTransaction = False
        If trans Is Nothing Then
            trans = New Transaction(IsolationLevel.ReadCommitted, "EditarConfigSistemaItem")
            bControlaTransaction = True
        Else
            bControlaTransaction = False
        End If
        Try
            oConfigSistema = New ConfigSistemaEntity(DBConfigSistema)

            If oConfigSistema.IsNew Then
                ' A new row needs its key taken from the enum's integer value, while a fetched row
                ' already has one.
                oConfigSistema.IdconfigSistema = Convert.ToInt32(DBConfigSistema)
            End If
            oConfigSistema.ValorConfigSistema = strValor
            trans.Add(oConfigSistema)
            oConfigSistema.Save()
            If bControlaTransaction Then
                trans.Commit()
            End If

        Catch ex As Exception

            If bControlaTransaction Then
                trans.Rollback()
            End If
            ' After rolling back any transaction it owns, the method throws a new Exception that
            ' carries the original message and the original's inner exception.
            Throw New Exception(ex.Message, ex.InnerException)
        Finally
            If bControlaTransaction Then
                trans.Dispose()
            End If
        End Try
    End Sub

End Class
