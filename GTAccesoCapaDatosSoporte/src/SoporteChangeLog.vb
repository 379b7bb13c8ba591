' Writes and reads change-log entries through LLBLGen Pro self-servicing entities and collections,
' and delegates bulk deletions to stored procedures. Every write or delete method takes an
' optional Transaction: when none is passed it creates, commits or rolls back, and disposes its
' own; when one is passed it only enlists its work and leaves commit, rollback and disposal to the
' caller. Reads build predicate and sort expressions and fetch collections ordered newest first.
' Entries saved with no company are matched by every company's query in ObtenerChangeLogs, so the
' two methods share that convention.
Imports CysaTo
Imports CysaTo.HelperClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses
Public Class SoporteChangeLog

#Region " Metodos Publicos "

    ''' <summary>
    ''' Stamps the entry with the current local time from DateTime.Now, so the date filters in
    ''' ObtenerChangeLogs compare against server-side local timestamps. Any failure is rethrown as a
    ''' plain Exception carrying the original message and inner exception, so callers cannot catch
    ''' by the original exception type.
    ''' </summary>
    Public Shared Sub AgregarChangeLog(ByVal iIDEmpresa As Integer, ByVal iIDUsuario As Integer, _
                                       ByVal iIDItem As Integer, ByVal area As enDBChangeLogArea, _
                                       ByVal accionTipo As enDBChangeLogAccionTipo, ByVal strDetalleNotas As String, _
                                       Optional ByVal trans As Transaction = Nothing)

        ' Records whether this method owns the transaction; that flag alone decides the Commit,
        ' Rollback and Dispose calls below.
        Dim bTransaccionInterna As Boolean = False
        Dim objChangeLogEntity As EntityClasses.ChangeLogEntity = Nothing

        If trans Is Nothing Then
            trans = New Transaction(IsolationLevel.ReadCommitted, "AgregarChangeLog")
            bTransaccionInterna = True
        Else
            bTransaccionInterna = False
        End If

        Try

            objChangeLogEntity = New EntityClasses.ChangeLogEntity
            objChangeLogEntity.Idusuario = iIDUsuario
            objChangeLogEntity.IditemChangeLog = iIDItem
            objChangeLogEntity.IdchangeLogArea = area
            objChangeLogEntity.IdchangeLogAccionTipo = accionTipo
            objChangeLogEntity.DetalleChangeLog = strDetalleNotas
            objChangeLogEntity.FechaCambioChangeLog = DateTime.Now
            ' A company id of zero or less is not stored; Nothing is assigned instead, and these
            ' entries are then returned by ObtenerChangeLogs through its IS NULL branch, whatever
            ' company is queried.
            If iIDEmpresa > 0 Then
                objChangeLogEntity.Idempresa = iIDEmpresa
            Else
                objChangeLogEntity.Idempresa = Nothing
            End If
            ' Enlisting the entity before Save makes the insert run inside the transaction, so a
            ' caller-supplied transaction can roll it back together with its own work.
            trans.Add(objChangeLogEntity)

            objChangeLogEntity.Save()

            If bTransaccionInterna Then trans.Commit()

        Catch ex As Exception

            ' A caller-supplied transaction is left untouched here; rolling it back is the
            ' caller's job after the rethrow.
            If bTransaccionInterna Then trans.Rollback()
            Throw New Exception(ex.Message, ex.InnerException)

        Finally

            If bTransaccionInterna Then trans.Dispose()

        End Try

    End Sub

    ''' <summary>
    ''' Passing the enum value as the primary key makes the entity constructor fetch that row from
    ''' the database.
    ''' </summary>
    Public Shared Function ObtenerChangeLogArea(ByVal changeLogArea As enDBChangeLogArea) As EntityClasses.ChangeLogAreaEntity

        Dim objChangeLogAreaEntity As EntityClasses.ChangeLogAreaEntity = Nothing

        objChangeLogAreaEntity = New EntityClasses.ChangeLogAreaEntity(changeLogArea)

        Return objChangeLogAreaEntity

    End Function

    Public Shared Function ObtenerChangeLogAreas() As CollectionClasses.ChangeLogAreaCollection

        Dim objChangeLogAreaCollection As CollectionClasses.ChangeLogAreaCollection = Nothing

        objChangeLogAreaCollection = New CollectionClasses.ChangeLogAreaCollection
        ' A Nothing filter fetches every row of the table.
        objChangeLogAreaCollection.GetMulti(Nothing)

        Return objChangeLogAreaCollection

    End Function

    Public Shared Function ObtenerChangeLogAccionTipos() As CollectionClasses.ChangeLogAccionTipoCollection

        Dim objChangeLogAccionTipoCollection As CollectionClasses.ChangeLogAccionTipoCollection = Nothing

        objChangeLogAccionTipoCollection = New CollectionClasses.ChangeLogAccionTipoCollection
        objChangeLogAccionTipoCollection.GetMulti(Nothing)

        Return objChangeLogAccionTipoCollection

    End Function

    ''' <summary>
    ''' Matches on both area and item id, since item ids are only unique within an area; a maxItems
    ''' of 0 in GetMulti means no row limit.
    ''' </summary>
    Public Shared Function ObtenerChangeLogsParaItem(ByVal changeLogArea As enDBChangeLogArea, ByVal iIDItem As Integer) As CollectionClasses.ChangeLogCollection

        Dim objChangeLogCollection As CollectionClasses.ChangeLogCollection = Nothing
        Dim objPredicateExpression As IPredicateExpression = Nothing
        Dim objSortExpression As ISortExpression = Nothing

        objPredicateExpression = New PredicateExpression
        objPredicateExpression.Add(New FieldCompareValuePredicate(HelperClasses.ChangeLogFields.IdchangeLogArea, ComparisonOperator.Equal, changeLogArea))
        objPredicateExpression.AddWithAnd(New FieldCompareValuePredicate(HelperClasses.ChangeLogFields.IditemChangeLog, ComparisonOperator.Equal, iIDItem))

        objSortExpression = New SortExpression
        objSortExpression.Add(New SortClause(HelperClasses.ChangeLogFields.FechaCambioChangeLog, SortOperator.Descending))

        objChangeLogCollection = New CollectionClasses.ChangeLogCollection
        objChangeLogCollection.GetMulti(objPredicateExpression, 0, objSortExpression)

        Return objChangeLogCollection

    End Function

    ''' <summary>
    ''' Filters by company, by an inclusive date range, and optionally by area, action types and
    ''' users, then returns the rows newest first. A date bound with no time part excludes entries
    ''' later that same day; for example, a final date of midnight drops an entry logged at 10:00
    ''' that day.
    ''' </summary>
    Public Shared Function ObtenerChangeLogs(ByVal iIDEmpresa As Integer, ByVal dtFechaInicio As Date, ByVal dtfechaFinal As Date, _
                                             ByVal iIDchangeLogArea As Integer, ByVal lsChangeLogAccionTipo As List(Of Integer), _
                                             ByVal lsUsuario As List(Of Integer)) As CollectionClasses.ChangeLogCollection

        Dim objChangeLogCollection As CollectionClasses.ChangeLogCollection = Nothing
        Dim objPredicateExpressionPrincipal As IPredicateExpression = Nothing
        Dim objPredicateExpressionSecundario As IPredicateExpression = Nothing
        Dim iValor As Integer = -1
        Dim objSortExpression As ISortExpression = Nothing

        objPredicateExpressionPrincipal = New PredicateExpression
        objPredicateExpressionSecundario = New PredicateExpression

        ' Builds (Idempresa = company OR Idempresa IS NULL) as one nested group, so the OR does
        ' not leak into the AND conditions added afterwards.
        objPredicateExpressionSecundario.Add(New FieldCompareValuePredicate(HelperClasses.ChangeLogFields.Idempresa, ComparisonOperator.Equal, iIDEmpresa))
        objPredicateExpressionSecundario.AddWithOr(New FieldCompareNullPredicate(HelperClasses.ChangeLogFields.Idempresa))
        objPredicateExpressionPrincipal.Add(objPredicateExpressionSecundario)

        objPredicateExpressionPrincipal.AddWithAnd(New FieldCompareValuePredicate(HelperClasses.ChangeLogFields.FechaCambioChangeLog, ComparisonOperator.GreaterEqual, dtFechaInicio))
        objPredicateExpressionPrincipal.AddWithAnd(New FieldCompareValuePredicate(HelperClasses.ChangeLogFields.FechaCambioChangeLog, ComparisonOperator.LessEqual, dtfechaFinal))
        ' An area id of zero or less means all areas.
        If iIDchangeLogArea > 0 Then
            objPredicateExpressionPrincipal.AddWithAnd(New FieldCompareValuePredicate(HelperClasses.ChangeLogFields.IdchangeLogArea, ComparisonOperator.Equal, iIDchangeLogArea))
        End If

        ' An empty list, or a list holding only -99, means no action-type filter; for example,
        ' {-99} adds nothing, while {3, 5} adds (type = 3 OR type = 5). A list that holds -99
        ' together with other values keeps -99 as an ordinary value, and a Nothing list throws
        ' here.
        If lsChangeLogAccionTipo.Count > 0 AndAlso (lsChangeLogAccionTipo.Count > 1 Or lsChangeLogAccionTipo(0) <> -99) Then
            objPredicateExpressionSecundario = New PredicateExpression
            For Each iValor In lsChangeLogAccionTipo
                ' The first predicate is added plainly and the rest with OR, so the group reads as
                ' a chain of alternatives.
                If objPredicateExpressionSecundario.Count = 0 Then
                    objPredicateExpressionSecundario.Add(New FieldCompareValuePredicate(HelperClasses.ChangeLogFields.IdchangeLogAccionTipo, ComparisonOperator.Equal, iValor))
                Else
                    objPredicateExpressionSecundario.AddWithOr(New FieldCompareValuePredicate(HelperClasses.ChangeLogFields.IdchangeLogAccionTipo, ComparisonOperator.Equal, iValor))
                End If
            Next
            ' Add joins the OR group to the main expression with AND, so the group narrows the
            ' result instead of widening it.
            objPredicateExpressionPrincipal.Add(objPredicateExpressionSecundario)
        End If

        ' Same rule as the action types: empty or {-99} means all users, otherwise the listed user
        ' ids are ORed together.
        If lsUsuario.Count > 0 AndAlso (lsUsuario.Count > 1 Or lsUsuario(0) <> -99) Then
            objPredicateExpressionSecundario = New PredicateExpression
            For Each iValor In lsUsuario
                If objPredicateExpressionSecundario.Count = 0 Then
                    objPredicateExpressionSecundario.Add(New FieldCompareValuePredicate(HelperClasses.ChangeLogFields.Idusuario, ComparisonOperator.Equal, iValor))
                Else
                    objPredicateExpressionSecundario.AddWithOr(New FieldCompareValuePredicate(HelperClasses.ChangeLogFields.Idusuario, ComparisonOperator.Equal, iValor))
                End If
            Next
            objPredicateExpressionPrincipal.Add(objPredicateExpressionSecundario)
        End If

        objSortExpression = New SortExpression
        objSortExpression.Add(New SortClause(HelperClasses.ChangeLogFields.FechaCambioChangeLog, SortOperator.Descending))

        objChangeLogCollection = New CollectionClasses.ChangeLogCollection
        objChangeLogCollection.GetMulti(objPredicateExpressionPrincipal, 0, objSortExpression)
        ' After the database sort, the fetched collection is sorted again in memory on the same
        ' date field, descending, with the SortFecha comparer.
        objChangeLogCollection.Sort(ChangeLogFieldIndex.FechaCambioChangeLog, System.ComponentModel.ListSortDirection.Descending, New SortFecha)

        Return objChangeLogCollection

    End Function

    ''' <summary>
    ''' The stored procedure receives the company, area and number of days of logs to keep, and does
    ''' the deletion in the database; this method only manages the transaction around it.
    ''' </summary>
    Public Shared Sub EliminarChangeLog(ByVal iIDEmpresa As Integer, ByVal area As enDBChangeLogArea, _
                                        ByVal iNroDiasMantenerLogs As Integer, _
                                        Optional ByVal trans As Transaction = Nothing)

        Dim bTransaccionInterna As Boolean = False
        Dim objChangeLogEntity As EntityClasses.ChangeLogEntity = Nothing

        If trans Is Nothing Then
            trans = New Transaction(IsolationLevel.ReadCommitted, "EliminarChangeLog")
            bTransaccionInterna = True
        Else
            bTransaccionInterna = False
        End If

        Try

            StoredProcedureCallerClasses.ActionProcedures.SpEliminarLogs(iIDEmpresa, area, iNroDiasMantenerLogs, trans)
            ' Commits only a transaction created here, so a caller-supplied one can still bundle
            ' this deletion with other work.
            If bTransaccionInterna Then trans.Commit()


        Catch ex As Exception

            If bTransaccionInterna Then trans.Rollback()
            Throw New Exception(ex.Message, ex.InnerException)

        Finally

            If bTransaccionInterna Then trans.Dispose()

        End Try

    End Sub

    ''' <summary>
    ''' Removes every log entry for one item in one area through a stored procedure, with the same
    ''' transaction ownership rules as the other delete methods.
    ''' </summary>
    Public Shared Sub EliminarChangeLogsParaItem(ByVal area As enDBChangeLogArea, ByVal iIDChangeLogItem As Integer, _
                                                 Optional ByVal trans As Transaction = Nothing)

        Dim bTransaccionInterna As Boolean = False
        Dim objChangeLogEntity As EntityClasses.ChangeLogEntity = Nothing

        If trans Is Nothing Then
            trans = New Transaction(IsolationLevel.ReadCommitted, "EliminarChangeLogsParaItem")
            bTransaccionInterna = True
        Else
            bTransaccionInterna = False
        End If

        Try

            StoredProcedureCallerClasses.ActionProcedures.SpEliminarLogsParaItem(area, iIDChangeLogItem, trans)
            If bTransaccionInterna Then trans.Commit()


        Catch ex As Exception

            If bTransaccionInterna Then trans.Rollback()
            Throw New Exception(ex.Message, ex.InnerException)

        Finally

            If bTransaccionInterna Then trans.Dispose()

        End Try

    End Sub

    ''' <summary>
    ''' Only the company id and transaction are sent; which entries count as belonging to deleted
    ''' items is decided inside the stored procedure.
    ''' </summary>
    Public Shared Sub EliminarChangeLogParaItemsEliminados(ByVal iIDEmpresa As Integer, Optional ByVal trans As Transaction = Nothing)

        Dim bTransaccionInterna As Boolean = False
        Dim objChangeLogEntity As EntityClasses.ChangeLogEntity = Nothing

        If trans Is Nothing Then
            trans = New Transaction(IsolationLevel.ReadCommitted, "EliminarChangeLogParaItemsEliminados")
            bTransaccionInterna = True
        Else
            bTransaccionInterna = False
        End If

        Try

            StoredProcedureCallerClasses.ActionProcedures.SpEliminarLogsParaItemsEliminados(iIDEmpresa, trans)
            If bTransaccionInterna Then trans.Commit()


        Catch ex As Exception

            If bTransaccionInterna Then trans.Rollback()
            Throw New Exception(ex.Message, ex.InnerException)

        Finally

            ' Disposes only an internally created transaction, on success and failure alike; a
            ' caller's transaction stays open for further use.
            If bTransaccionInterna Then trans.Dispose()

        End Try

    End Sub

#End Region

End Class
