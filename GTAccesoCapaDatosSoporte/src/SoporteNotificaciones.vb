' Loads a company's pending or late entries dated up to today from the database, sorted by date
' with the oldest first. The two range overloads then filter such a loaded collection in memory
' and return the indexes of the entries whose date falls inside the given inclusive ranges. So the
' database overload has to run first, and the caller must keep that same collection to turn the
' indexes back into entries. The first-entry helper reuses the database query and takes its
' earliest element.
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo
Imports CysaTo.HelperClasses
Imports CysaTo.EntityClasses
Imports CysaTo.CollectionClasses

Public Class SoporteNotificaciones
    Public Shared Function ObtenerApuntesConNotificaciones(ByVal iIdEmpresa As Integer) As ApunteCollection
        Dim colApunteConNotificacion As ApunteCollection = Nothing
        Dim filtro, filtroEstatus As IPredicateExpression
        Dim sort As ISortExpression = Nothing

        filtro = Nothing
        filtroEstatus = Nothing

        'Filtro necesario para asignar al PredicateExpression 'filtro'.
        filtro = New PredicateExpression()
        filtro.Add(New FieldCompareValuePredicate(ApunteFields.Idempresa, ComparisonOperator.Equal, iIdEmpresa))
        ' Today's date goes through the short date string and back, so the limit is today at
        ' midnight with no time part.
        filtro.AddWithAnd(New FieldCompareValuePredicate(ApunteFields.FechaApunte, ComparisonOperator.LessEqual, CDate(Date.Today.ToShortDateString)))

        ' The status checks are built as their own group so the OR stays inside it. The query is
        ' then company AND date AND (Pendiente OR Retrasado). Without the group, the OR would mix
        ' with the company and date conditions.
        filtroEstatus = New PredicateExpression()
        filtroEstatus.Add(New FieldCompareValuePredicate(ApunteFields.IdapunteEstatus, ComparisonOperator.Equal, enDBApunteEstatus.Pendiente))
        filtroEstatus.AddWithOr(New FieldCompareValuePredicate(ApunteFields.IdapunteEstatus, ComparisonOperator.Equal, enDBApunteEstatus.Retrasado))

        filtro.AddWithAnd(filtroEstatus)

        sort = New SortExpression()
        sort.Add(New SortClause(ApunteFields.FechaApunte, SortOperator.Ascending))

        colApunteConNotificacion = New ApunteCollection()
        ' A maximum of 0 items means no limit, so every matching row is loaded in the sort order
        ' above.
        colApunteConNotificacion.GetMulti(filtro, 0, sort)

        Return colApunteConNotificacion
    End Function


    ''' <summary>
    ''' Both ends of the range are inclusive, because the filters below compare with GreaterEqual
    ''' and LessEqual.
    ''' </summary>
    Public Class FechasPeriod
        Public _dtPeriodPrimer As Date = Nothing
        Public _dtPeriodUltimo As Date = Nothing

        Public Sub New(ByVal dtPeriodPrimer As Date, ByVal dtPeriodUltimo As Date)
            _dtPeriodPrimer = dtPeriodPrimer
            _dtPeriodUltimo = dtPeriodUltimo
        End Sub
    End Class

    Public Shared Function ObtenerApuntesConNotificaciones(ByVal colApunteConNotificacion As ApunteCollection, ByVal lsPeriodo As List(Of FechasPeriod)) As List(Of Integer)
        Dim filtro As IPredicateExpression = Nothing
        Dim filtroItem As IPredicateExpression = Nothing
        Dim periodo As FechasPeriod = Nothing

        filtro = New PredicateExpression()
        For Each periodo In lsPeriodo
            filtroItem = New PredicateExpression()
            filtroItem.Add(New FieldCompareValuePredicate(ApunteFields.FechaApunte, ComparisonOperator.LessEqual, periodo._dtPeriodUltimo))
            filtroItem.AddWithAnd(New FieldCompareValuePredicate(ApunteFields.FechaApunte, ComparisonOperator.GreaterEqual, periodo._dtPeriodPrimer))

            ' The first range is added plainly and each later one with OR, giving (range1) OR
            ' (range2)... For example, with Jan 1–Jan 31 and Mar 1–Mar 31, an entry dated Feb 10
            ' matches neither.
            If filtro.Count = 0 Then
                filtro.Add(filtroItem)
            Else
                filtro.AddWithOr(filtroItem)
            End If
        Next

        'Regresamos todos los apuntes que cumpla las condiciones del filtro que acabamos de crear.
        Return colApunteConNotificacion.FindMatches(filtro)
    End Function

    ''' <summary>
    ''' Single-range variant of the filter above. If dtPeriodPrimer is later than dtPeriodUltimo, no
    ''' entry can match.
    ''' </summary>
    Public Shared Function ObtenerApuntesConNotificaciones(ByVal colApunteConNotificacion As ApunteCollection, ByVal dtPeriodPrimer As Date, ByVal dtPeriodUltimo As Date) As List(Of Integer)
        Dim filtro As IPredicateExpression = Nothing
        Dim filtroItem As IPredicateExpression = Nothing
        Dim periodo As FechasPeriod = Nothing

        filtro = New PredicateExpression()
        filtro.Add(New FieldCompareValuePredicate(ApunteFields.FechaApunte, ComparisonOperator.LessEqual, dtPeriodUltimo))
        filtro.AddWithAnd(New FieldCompareValuePredicate(ApunteFields.FechaApunte, ComparisonOperator.GreaterEqual, dtPeriodPrimer))

        'Regresamos todos los apuntes que cumpla las condiciones del filtro que acabamos de crear.
        Return colApunteConNotificacion.FindMatches(filtro)
    End Function


    Public Shared Function ObtenerPrimerApunteConNotificacione(ByVal iIdEmpresa As Integer) As ApunteEntity
        Dim colApunteConNotificacion As ApunteCollection = Nothing

        colApunteConNotificacion = ObtenerApuntesConNotificaciones(iIdEmpresa)
        ' The query sorts by date ascending, so index 0 is the earliest entry. An empty result
        ' returns Nothing.
        If colApunteConNotificacion.Count > 0 Then
            Return colApunteConNotificacion(0)
        End If

        Return Nothing
    End Function
End Class

Public Class SoportePeriodo


End Class
