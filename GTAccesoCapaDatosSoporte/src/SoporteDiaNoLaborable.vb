' Reads and persists DiaNoLaborableMaster records. One query returns a company's records, or every
' record, ordered by start date, and another loads a single record by id. The add, edit and delete
' methods each open their own ReadCommitted transaction, commit on success, roll back and rethrow
' on failure, and dispose it in every case. AgregarDiaNoLaborableParaConcepto instead enlists in
' the caller's transaction and leaves commit and rollback to the caller. Deletion runs through a
' stored procedure rather than through the entity.
Imports CysaTo
Imports CysaTo.EntityClasses
Imports CysaTo.CollectionClasses
Imports CysaTo.HelperClasses
Imports GTAccesoCapaDatos.DatabaseSpecific
Imports SD.LLBLGen.Pro.ORMSupportClasses

Public Class SoporteDiaNoLaborable

    Public Shared Function ObtenerDiasNoLaborables(ByVal iEmpresaID As Integer) As DiaNoLaborableMasterCollection

        ' ###
        ' ### Parametros de entrada
        ' ###

        ' ###
        ' ### Variables
        ' ###
        Dim oDiasNoLaborables As DiaNoLaborableMasterCollection = Nothing
        Dim oFilter As IPredicateExpression = Nothing
        Dim oSort As ISortExpression = Nothing

        ' ###
        ' ### Logica
        ' ###

        oFilter = New PredicateExpression

        ' A company id of zero or less adds no predicate, so the empty filter returns the records
        ' of every company.
        If iEmpresaID > 0 Then
            oFilter.Add(New FieldCompareValuePredicate(DiaNoLaborableMasterFields.Idempresa, ComparisonOperator.Equal, iEmpresaID))
        End If

        ' SORT
        oSort = New SortExpression
        ' The sort is ascending by start date, so the earliest record comes first.
        oSort.Add(New SortClause(DiaNoLaborableMasterFields.FechaInicioDiaNoLaborableMaster, SortOperator.Ascending))

        oDiasNoLaborables = New DiaNoLaborableMasterCollection
        ' The 0 is the maximum number of rows, which here means no limit.
        oDiasNoLaborables.GetMulti(oFilter, 0, oSort)

        Return oDiasNoLaborables

    End Function

    ''' <summary>
    ''' Fetches by primary key, and when no row matches, the entity comes back with IsNew True
    ''' rather than Nothing.
    ''' </summary>
    Public Shared Function ObtenerDiaNoLaborable(ByVal iIDDiasNoLaborables As Integer) As DiaNoLaborableMasterEntity

        ' ###
        ' ### Parametros de entrada
        ' ###

        ' ###
        ' ### Variables
        ' ###
        Dim oEmpleado As DiaNoLaborableMasterEntity = Nothing

        ' ###
        ' ### Logica
        ' ###
        oEmpleado = New DiaNoLaborableMasterEntity(iIDDiasNoLaborables)

        Return oEmpleado

    End Function

    Public Shared Sub AgregarDiaNoLaborable(ByVal iActualEmpresaSeleccionadaID As Integer, _
                                            ByVal diaNoLaborable As DiaNoLaborableMasterEntity)

        ' ###
        ' ### Variables
        ' ###
        Dim oTrans As Transaction = Nothing

        ' ###
        ' ### Logica
        ' ###
        oTrans = New Transaction(IsolationLevel.ReadCommitted, "AgregarDiaNoLaborable")
        Try

            ' The given company id overwrites whatever Idempresa the entity carried.
            diaNoLaborable.Idempresa = iActualEmpresaSeleccionadaID

            ' Enlisting before Save makes the insert or update run on the transaction's
            ' connection, so Commit or Rollback covers it.
            oTrans.Add(diaNoLaborable)
            diaNoLaborable.Save()

            ' Commiteamos la transaccion 
            oTrans.Commit()

        Catch ex As Exception
            oTrans.Rollback()
            Throw New Exception(ex.Message, ex.InnerException)
        Finally
            oTrans.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Never commits, rolls back or disposes trans. When the save fails, the exception is rethrown
    ''' and the caller has to roll back its transaction.
    ''' </summary>
    Public Shared Sub AgregarDiaNoLaborableParaConcepto(ByVal diaNoLaborable As DiaNoLaborableMasterEntity, ByVal trans As Transaction)
        Try

            trans.Add(diaNoLaborable)
            diaNoLaborable.Save()

        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the entity as given and leaves its company id unchanged. Save inserts when the entity
    ''' is new and updates otherwise.
    ''' </summary>
    Public Shared Sub EditarDiaNoLaborable(ByVal diaNoLaborable As DiaNoLaborableMasterEntity)

        ' ###
        ' ### Variables
        ' ###
        Dim oTrans As Transaction = Nothing

        ' ###
        ' ### Logica
        ' ###
        oTrans = New Transaction(IsolationLevel.ReadCommitted, "EditarDiaNoLaborable")
        Try

            oTrans.Add(diaNoLaborable)
            diaNoLaborable.Save()

            ' Commiteamos la transaccion 
            oTrans.Commit()

        Catch ex As Exception
            oTrans.Rollback()
            Throw New Exception(ex.Message, ex.InnerException)
        Finally
            oTrans.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes by the record's id through SpEliminarDiaNoLaborableMaster, passing bEliminarLogs and
    ''' the transaction to the procedure. Any other rows it removes are decided inside the
    ''' procedure.
    ''' </summary>
    Public Shared Sub EliminarDiaNoLaborable(ByVal diaNoLaborable As DiaNoLaborableMasterEntity, _
                                             ByVal bEliminarLogs As Boolean)

        ' ###
        ' ### Variables
        ' ###
        Dim oTrans As Transaction = Nothing

        ' ###
        ' ### Logica
        ' ###
        oTrans = New Transaction(IsolationLevel.ReadCommitted, "EliminarDiaNoLaborable")
        Try

            StoredProcedureCallerClasses.ActionProcedures.SpEliminarDiaNoLaborableMaster(diaNoLaborable.IddiaNoLaborableMaster, bEliminarLogs, oTrans)

            oTrans.Commit()

        Catch ex As Exception
            oTrans.Rollback()
            Throw New Exception(ex.Message, ex.InnerException)
        Finally
            oTrans.Dispose()
        End Try

    End Sub

End Class
