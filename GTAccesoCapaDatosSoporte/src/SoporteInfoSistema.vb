Public Class SoporteInfoSistema

#Region "Obtener"
    ''' <summary>
    ''' Returns the stored value for the setting. It returns an empty string when there is no
    ''' row, which callers cannot tell apart from a stored empty value.
    ''' </summary>
    Public Shared Function ObtenerInfoSistema( _
                                                    ByVal DBInfoSistema As enDBInfoSistema) As String
        Dim col As CysaTo.CollectionClasses.InfoSistemaCollection = Nothing
        Dim filter As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = Nothing

        filter = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression
        filter.Add(CysaTo.HelperClasses.InfoSistemaFields.IdinfoSistema = DBInfoSistema)

        col = New CysaTo.CollectionClasses.InfoSistemaCollection
        col.GetMulti(filter)

        If col.Count = 1 Then
            Return col(0).ValorInfoSistema
        Else
            Return String.Empty
        End If

    End Function
#End Region

#Region "Agregar/Editar"
    Public Shared Sub EditarInfoSistema(ByVal DBInfoSistema As enDBInfoSistema, ByVal strValor As String)

        Dim eInfoDB As CysaTo.EntityClasses.InfoSistemaEntity = Nothing
        Dim trans As CysaTo.HelperClasses.Transaction = Nothing

        eInfoDB = Nothing
        trans = New CysaTo.HelperClasses.Transaction(System.Data.IsolationLevel.ReadCommitted, "EditarInfoSistema")

        Try
            ' Loads the setting by id. If no row exists, the entity is new and gets the id,
            ' the enum name and empty notes, so Save inserts it. Otherwise only the value is
            ' updated.
            eInfoDB = New CysaTo.EntityClasses.InfoSistemaEntity(DBInfoSistema)
            If eInfoDB.IsNew Then
                eInfoDB.IdinfoSistema = Convert.ToInt32(DBInfoSistema)
                eInfoDB.NombreInfoSistema = DBInfoSistema.ToString
                eInfoDB.NotasInfoSistema = String.Empty
            End If

            eInfoDB.ValorInfoSistema = strValor

            trans.Add(eInfoDB)
            eInfoDB.Save()

            trans.Commit()
        Catch ex As Exception
            trans.Rollback()
            Throw New Exception(ex.Message, ex.InnerException)
        Finally
            trans.Dispose()
        End Try

    End Sub
#End Region
End Class
