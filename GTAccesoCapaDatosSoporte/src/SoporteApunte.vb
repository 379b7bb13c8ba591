' Reads and writes apunte rows and their lookup tables through LLBLGen self-servicing collections
' and entities, using shared methods that keep no state between calls. Each read method builds a
' PredicateExpression filter, adds a SortExpression and calls GetMulti. A limit of 0 returns every
' matching row, while single-row lookups pass 1. Every apunte query except the by-key read is
' limited to one company. Each write method takes an optional Transaction: without one it creates,
' commits or rolls back and disposes its own, and with one the caller decides the outcome.
Imports GTAccesoCapaDatos.DatabaseSpecific
Imports CysaTo.EntityClasses
Imports CysaTo.CollectionClasses
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.StoredProcedureCallerClasses
Imports CysaTo
Imports CysaTo.TypedViewClasses
Imports GTAccesoCapaDatos.FunctionMappingStore


Public Class SoporteApunte

#Region " Métodos para TipoApunte "

    ''' <summary>
    ''' Returns every apunte type row with no filter, ordered by SecuenciaApunteTipo, so the order
    ''' follows the stored sequence column rather than the key.
    ''' </summary>
    Public Shared Function ObtenerApunteTipos() As ApunteTipoCollection

        Dim oApunteTipoColeccion As New ApunteTipoCollection
        Dim oOrdenacion As ISortExpression = Nothing

#Region " Ordenación de los datos "

        oOrdenacion = New SortExpression
        oOrdenacion.Add(New SortClause(ApunteTipoFields.SecuenciaApunteTipo, SortOperator.Ascending))

#End Region

#Region " Recuperamos los datos "

        oApunteTipoColeccion = New ApunteTipoCollection
        ' Nothing as the filter and 0 as the maximum number of rows return the whole table.
        oApunteTipoColeccion.GetMulti(Nothing, 0, oOrdenacion)

#End Region

        Return oApunteTipoColeccion

    End Function

#End Region

#Region "Métodos para ApunteEstatus"

    ''' <summary>
    ''' Same pattern as ObtenerApunteTipos, for statuses, ordered by SecuenciaApunteEstatus.
    ''' </summary>
    Public Shared Function ObtenerApunteEstatuses() As ApunteEstatusCollection

        Dim oApunteEstatusColeccion As New ApunteEstatusCollection
        Dim oOrdenacion As ISortExpression = Nothing

#Region " Ordenación de los datos "

        oOrdenacion = New SortExpression
        oOrdenacion.Add(New SortClause(ApunteEstatusFields.SecuenciaApunteEstatus, SortOperator.Ascending))

#End Region

#Region " Recuperamos los datos "

        oApunteEstatusColeccion = New ApunteEstatusCollection
        oApunteEstatusColeccion.GetMulti(Nothing, 0, oOrdenacion)

#End Region

        Return oApunteEstatusColeccion

    End Function

#End Region


#Region " Implementación de los Métodos para manejar Apunte"

    ''' <summary>
    ''' Returns True when no other apunte of the company has an invoice matching strFactura. Each
    ''' optional ID defaults to -1, which turns its exclusion off. Passing the apunte's own ID lets
    ''' an edit pass without colliding with itself, and passing a plan ID ignores the apuntes that
    ''' belong to that plan.
    ''' </summary>
    Public Shared Function VerificaFacturaUnico(ByVal iActualEmpresaSeleccionadaID As Integer, ByVal strFactura As String, Optional ByVal iIDPlanificacion As Integer = -1, Optional ByVal iIDApunte As Integer = -1) As Boolean
        Dim FilterApuntes As IPredicateExpression = Nothing
        Dim oColApunte As ApunteCollection = Nothing
        Dim Clause As IPredicateExpression = Nothing

        FilterApuntes = New PredicateExpression
        ' A LIKE comparison on the text as given: without wildcards it acts as an equality test,
        ' but any % or _ inside strFactura acts as a pattern.
        FilterApuntes.Add(New FieldLikePredicate(ApunteFields.FacturaApunte, strFactura))
        FilterApuntes.AddWithAnd(New FieldCompareValuePredicate(ApunteFields.Idempresa, ComparisonOperator.Equal, iActualEmpresaSeleccionadaID))

        If iIDPlanificacion >= 0 Then
            Clause = New PredicateExpression
            ' The null test is ORed in because in SQL Idplan <> 5 is not true for a null Idplan,
            ' so without it apuntes with no plan would never count. With iIDPlanificacion = 5,
            ' rows with Idplan 7 or null count as duplicates and rows with Idplan 5 do not.
            Clause.Add(New FieldCompareValuePredicate(ApunteFields.Idplan, ComparisonOperator.NotEqual, iIDPlanificacion))
            Clause.AddWithOr(New FieldCompareNullPredicate(ApunteFields.Idplan))
            FilterApuntes.AddWithAnd(Clause)
        End If

        If iIDApunte >= 0 Then
            FilterApuntes.AddWithAnd(New FieldCompareValuePredicate(ApunteFields.Idapunte, ComparisonOperator.NotEqual, iIDApunte))
        End If

        oColApunte = New ApunteCollection
        ' One row is enough to decide, so the fetch is capped at 1.
        oColApunte.GetMulti(FilterApuntes, 1)

        Return (oColApunte.Count = 0)
    End Function

    ''' <summary>
    ''' Inserts a new apunte for company iIDEmpresa. It forces the company onto the entity and sets
    ''' EsCambiarSaldoApunte to False when unset. The save runs in the caller's transaction when one
    ''' is given, otherwise in its own ReadCommitted transaction.
    ''' </summary>
    Public Shared Sub AgregarApunte(ByVal apunte As ApunteEntity, ByVal iIDEmpresa As Integer, Optional ByVal trans As CysaTo.HelperClasses.Transaction = Nothing)

        ' Records whether this call created the transaction. Only then does it commit, roll back
        ' and dispose it, so a caller's transaction stays open for further work.
        Dim bLocalTrans As Boolean = False

#Region " Arrancamos la transacción "

        If trans Is Nothing Then
            trans = New CysaTo.HelperClasses.Transaction(IsolationLevel.ReadCommitted, "AgregarApunte")
            bLocalTrans = True
        Else
            bLocalTrans = False
        End If

#End Region

        Try

#Region " Inicializamos"

            apunte.Idempresa = iIDEmpresa
            ' Testing the current value for null keeps an explicit True or False set by the
            ' caller; only an unset flag becomes False.
            If apunte.TestCurrentFieldValueForNull(ApunteFieldIndex.EsCambiarSaldoApunte) Then
                apunte.EsCambiarSaldoApunte = False
            End If

#End Region

            ' The entity joins the transaction before Save so the insert runs on the transaction's
            ' connection and is undone by a rollback.
            trans.Add(apunte)
            apunte.Save()
            If (bLocalTrans) Then trans.Commit()

        Catch ex As Exception
            If (bLocalTrans) Then trans.Rollback()
            ' A caller's transaction is not rolled back here; the caller catches this exception
            ' and decides what to do with its transaction.
            Throw New Exception(ex.Message, ex.InnerException)
        Finally
            If (bLocalTrans) Then trans.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Saves an apunte inside a transaction the caller must supply and finish: it neither commits
    ''' nor rolls back. Unlike AgregarApunte it does not set the company or default
    ''' EsCambiarSaldoApunte, so the entity must arrive already filled.
    ''' </summary>
    Public Shared Sub AgregarApunteParaImportacion(ByVal apunte As ApunteEntity, ByVal trans As CysaTo.HelperClasses.Transaction)

        Try
            trans.Add(apunte)
            apunte.Save()
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try

    End Sub

    ''' <summary>
    ''' Saves changes to an existing apunte, following the same owned-or-borrowed transaction rule
    ''' as AgregarApunte.
    ''' </summary>
    Public Shared Sub EditarApunte(ByVal apunte As ApunteEntity, Optional ByVal trans As CysaTo.HelperClasses.Transaction = Nothing)

        Dim bLocalTrans As Boolean = False

#Region " Arrancamos la transacción "

        If trans Is Nothing Then
            trans = New CysaTo.HelperClasses.Transaction(IsolationLevel.ReadCommitted, "EditarApunte")
            bLocalTrans = True
        Else
            bLocalTrans = False
        End If

#End Region

        Try
            trans.Add(apunte)
            apunte.Save()

            If (bLocalTrans) Then trans.Commit()

        Catch ex As Exception
            If (bLocalTrans) Then trans.Rollback()
            Throw New Exception(ex.Message, ex.InnerException)
        Finally
            If (bLocalTrans) Then trans.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Deletes through the SpEliminarApunte stored procedure, passing apunte.Idapunte and
    ''' bEliminarLogs. Only the ID is read from the entity, and the entity object itself is not
    ''' changed here.
    ''' </summary>
    Public Shared Sub EliminarApunte(ByVal apunte As ApunteEntity, ByVal bEliminarLogs As Boolean, Optional ByVal trans As CysaTo.HelperClasses.Transaction = Nothing)

        Dim bLocalTrans As Boolean = False

#Region " Arrancamos la transacción "

        If trans Is Nothing Then
            trans = New CysaTo.HelperClasses.Transaction(IsolationLevel.ReadCommitted, "EliminarApunte")
            bLocalTrans = True
        Else
            bLocalTrans = False
        End If

#End Region

        Try
            ' Passing the transaction to the procedure makes the deletion commit or roll back
            ' together with the rest of the caller's work.
            CysaTo.StoredProcedureCallerClasses.ActionProcedures.SpEliminarApunte(apunte.Idapunte, bEliminarLogs, trans)
            If (bLocalTrans) Then trans.Commit()

        Catch ex As Exception
            If (bLocalTrans) Then trans.Rollback()
            Throw New Exception(ex.Message, ex.InnerException)
        Finally
            If (bLocalTrans) Then trans.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Returns all apuntes of one company whose FechaApunte lies between the two dates, ordered by
    ''' date.
    ''' </summary>
    Public Shared Function ObtenerApuntes(ByVal iIDEmpresa As Integer, ByVal dtFechaPeriodoInicialDia As Date, ByVal dtFechaPeriodoUltimoDia As Date) As ApunteCollection
        '-----------------------------------------------------------------------------------------------------------------------------
        ' Recupera los apuntes del periodo seleccionado
        '-----------------------------------------------------------------------------------------------------------------------------
        Dim oApunteColeccion As New ApunteCollection
        Dim Filtro As IPredicateExpression
        Dim oOrdenacion As ISortExpression = Nothing

#Region " Ordenación de los datos "

        oOrdenacion = New SortExpression
        oOrdenacion.Add(New SortClause(ApunteFields.FechaApunte, SortOperator.Ascending))

#End Region

#Region " Filtro "
        Filtro = Nothing
        Filtro = New PredicateExpression
        Filtro.Add(New FieldCompareValuePredicate(ApunteFields.Idempresa, ComparisonOperator.Equal, iIDEmpresa))
        ' Both bounds are inclusive, so for a range from the 1st to the 31st, apuntes dated on
        ' either of those days are returned.
        Filtro.AddWithAnd(New FieldCompareValuePredicate(ApunteFields.FechaApunte, ComparisonOperator.GreaterEqual, dtFechaPeriodoInicialDia))
        Filtro.AddWithAnd(New FieldCompareValuePredicate(ApunteFields.FechaApunte, ComparisonOperator.LessEqual, dtFechaPeriodoUltimoDia))

#End Region

#Region " Recuperamos los datos "

        oApunteColeccion = New ApunteCollection
        oApunteColeccion.GetMulti(Filtro, 0, oOrdenacion)

#End Region

        Return oApunteColeccion

    End Function


    ''' <summary>
    ''' This overload also keeps only apuntes whose origin or destination entity is in lsEntidad. If
    ''' lsEntidad is given, lsEntidadTipo is ignored. If lsEntidad is Nothing but lsEntidadTipo is
    ''' given, the list is built from that company's entities of those types. If both are Nothing,
    ''' no entity condition is added.
    ''' </summary>
    Public Shared Function ObtenerApuntes(ByVal iIDEmpresa As Integer, ByVal dtFechaPeriodoInicialDia As Date, ByVal dtFechaPeriodoUltimoDia As Date, _
                                          ByVal lsEntidadTipo As List(Of Integer), ByVal lsEntidad As List(Of Integer)) As ApunteCollection
        '-----------------------------------------------------------------------------------------------------------------------------
        ' Recupera los apuntes del periodo seleccionado
        '-----------------------------------------------------------------------------------------------------------------------------
        Dim oApunteColeccion As New ApunteCollection
        Dim oFilter As IPredicateExpression = Nothing
        Dim oFilterAux As IPredicateExpression = Nothing
        Dim oOrdenacion As ISortExpression = Nothing

#Region " Ordenación de los datos "

        ' Sorting by date, then destination, origin and type keeps apuntes of the same day grouped
        ' by entity pair.
        oOrdenacion = New SortExpression
        oOrdenacion.Add(New SortClause(ApunteFields.FechaApunte, SortOperator.Ascending))
        oOrdenacion.Add(New SortClause(ApunteFields.IdentidadDestino, SortOperator.Ascending))
        oOrdenacion.Add(New SortClause(ApunteFields.IdentidadOrigen, SortOperator.Ascending))
        oOrdenacion.Add(New SortClause(ApunteFields.IdapunteTipo, SortOperator.Ascending))

#End Region

#Region " Filtro "
        oFilter = Nothing
        oFilter = New PredicateExpression
        oFilter.Add(New FieldCompareValuePredicate(ApunteFields.Idempresa, ComparisonOperator.Equal, iIDEmpresa))
        oFilter.AddWithAnd(New FieldCompareValuePredicate(ApunteFields.FechaApunte, ComparisonOperator.GreaterEqual, dtFechaPeriodoInicialDia))
        oFilter.AddWithAnd(New FieldCompareValuePredicate(ApunteFields.FechaApunte, ComparisonOperator.LessEqual, dtFechaPeriodoUltimoDia))

        ' Is and = share precedence and are evaluated left to right, so the second test means
        ' lsEntidadTipo is not Nothing.
        If lsEntidad Is Nothing And lsEntidadTipo Is Nothing = False Then
            Dim oEntidadTipoID As Integer
            Dim oEntidadColeccion As EntidadCollection = Nothing
            Dim oEntidadEntity As EntidadEntity
            lsEntidad = New List(Of Integer)
            For Each oEntidadTipoID In lsEntidadTipo
                ' Each integer is cast to enDBEntidadTipo and resolved to that company's entities.
                ' An entity returned for two listed types is added twice, which only repeats an OR
                ' term.
                oEntidadColeccion = SoporteEntidades.ObtenerEntidades(iIDEmpresa, CType(oEntidadTipoID, enDBEntidadTipo), True, True)
                For Each oEntidadEntity In oEntidadColeccion
                    lsEntidad.Add(oEntidadEntity.Identidad)
                Next
            Next
        End If

        If Not lsEntidad Is Nothing Then
            ' An empty list returns an empty collection without querying; this also covers types
            ' that resolved to no entities.
            If lsEntidad.Count = 0 Then
                Return New ApunteCollection
            End If
            oFilterAux = New PredicateExpression
            Dim oEntidadID As Integer
            For Each oEntidadID In lsEntidad
                ' Each ID adds two terms, so the entity can be on either side. IDs 3 and 8 give
                ' origen=3 OR destino=3 OR origen=8 OR destino=8, ANDed with the company and date
                ' conditions.
                oFilterAux.AddWithOr(New FieldCompareValuePredicate(ApunteFields.IdentidadOrigen, ComparisonOperator.Equal, oEntidadID))
                oFilterAux.AddWithOr(New FieldCompareValuePredicate(ApunteFields.IdentidadDestino, ComparisonOperator.Equal, oEntidadID))
            Next
            oFilter.AddWithAnd(oFilterAux)
        End If
#End Region

#Region " Recuperamos los datos "

        oApunteColeccion = New ApunteCollection
        oApunteColeccion.GetMulti(oFilter, 0, oOrdenacion)

#End Region

        Return oApunteColeccion

    End Function

    ''' <summary>
    ''' Builds the entity from its primary key and returns whatever that constructor produced; this
    ''' method never returns Nothing itself.
    ''' </summary>
    Public Shared Function ObtenerApunte(ByVal iIDApunte As Integer) As ApunteEntity
        '-----------------------------------------------------------------------------------------------------------------------------
        ' Recupera el Apunte correspondientes al identificador
        '-----------------------------------------------------------------------------------------------------------------------------
        Dim oApuntes As ApunteEntity = Nothing

        oApuntes = New ApunteEntity(iIDApunte)

        Return oApuntes
    End Function

    ''' <summary>
    ''' Returns the first apunte of the company and type whose invoice matches strFactura,
    ''' optionally narrowed by client and provider, or Nothing when none matches.
    ''' </summary>
    Public Shared Function ObtenerApuntePorTipoYClienteProveedorYFactura(ByVal iIDEmpresa As Integer, ByVal iIdApunteTipo As Integer, ByVal iIdCliente As Integer, ByVal iIdProveedor As Integer, ByVal strFactura As String) As ApunteEntity
        '-----------------------------------------------------------------------------------------------------------------------------
        ' Recupera el Apunte correspondientes al filtro
        '-----------------------------------------------------------------------------------------------------------------------------
        Dim oColApuntes As ApunteCollection = Nothing
        Dim oApunte As ApunteEntity = Nothing
        Dim Filtro As IPredicateExpression = Nothing

        Filtro = New PredicateExpression
        Filtro.Add(New FieldCompareValuePredicate(ApunteFields.Idempresa, ComparisonOperator.Equal, iIDEmpresa))
        Filtro.AddWithAnd(New FieldCompareValuePredicate(ApunteFields.IdapunteTipo, ComparisonOperator.Equal, iIdApunteTipo))

        ' Client and provider IDs of 0 or below mean any, so their predicates are added only for
        ' positive IDs.
        If iIdCliente > 0 Then
            Filtro.Add(New FieldCompareValuePredicate(ApunteFields.Idcliente, ComparisonOperator.Equal, iIdCliente))
        End If
        If iIdProveedor > 0 Then
            Filtro.Add(New FieldCompareValuePredicate(ApunteFields.Idproveedor, ComparisonOperator.Equal, iIdProveedor))
        End If
        Filtro.AddWithAnd(New FieldLikePredicate(ApunteFields.FacturaApunte, strFactura))

        oColApuntes = New ApunteCollection
        ' The fetch is capped at one row with no sort, so when several rows match, which one is
        ' returned is left to the database.
        oColApuntes.GetMulti(Filtro, 1)

        If oColApuntes.Count > 0 Then
            oApunte = oColApuntes(0)
        End If

        Return oApunte
    End Function

    ''' <summary>
    ''' Report query over a company and an inclusive date range. Every list that is not Nothing adds
    ''' one OR group, and the groups are ANDed to the main filter. A Nothing list adds no condition
    ''' for its field.
    ''' </summary>
    Public Shared Function ObtenerApuntesParaReporte(ByVal iIDEmpresa As Integer, ByVal dtFechaInicio As Date, ByVal dtFechaUltimo As Date, _
                                                     ByVal lsApunteTipo As List(Of enDBApunteTipo), ByVal lsEntidadTipo As List(Of enDBEntidadTipo), ByVal lsEntidad As List(Of Integer), _
                                                     ByVal lsEstatus As List(Of enDBApunteEstatus), ByVal lsCliente As List(Of Integer), ByVal lsProveedor As List(Of Integer)) As ApunteCollection
        '-----------------------------------------------------------------------------------------------------------------------------
        ' Recupera los apuntes del periodo seleccionado con filtro
        '-----------------------------------------------------------------------------------------------------------------------------
        Dim oApunteColeccion As New ApunteCollection
        Dim oRecuperarMasDatosEnBloque As RelationCollection = Nothing
        Dim oFilter As IPredicateExpression = Nothing
        Dim oFilterAux As IPredicateExpression = Nothing
        Dim oFilterClienteProveedor As IPredicateExpression = Nothing
        Dim oOrdenacion As ISortExpression = Nothing
        Dim oEntidadTipo As enDBEntidadTipo
        Dim oEstatus As enDBApunteEstatus
        Dim iCliente As Integer
        Dim iProveedor As Integer
        Dim oApunteTipo As enDBApunteTipo
        oFilter = Nothing
        oFilterAux = Nothing
        oFilterClienteProveedor = Nothing

        ' These starting values are replaced by the For Each loops, which reuse the variables as
        ' loop variables, so they never reach the filter.
        oApunteTipo = enDBApunteTipo.Cobro

        oEntidadTipo = enDBEntidadTipo.Banco
        Dim iEntidad As Integer = -1

        oEstatus = enDBApunteEstatus.Aplicado

        iCliente = -1
        iProveedor = -1

#Region " Filtro "
        oFilter = New PredicateExpression
        oFilter.Add(New FieldCompareValuePredicate(ApunteFields.Idempresa, ComparisonOperator.Equal, iIDEmpresa))
        oFilter.AddWithAnd(New FieldCompareValuePredicate(ApunteFields.FechaApunte, ComparisonOperator.GreaterEqual, dtFechaInicio))
        oFilter.AddWithAnd(New FieldCompareValuePredicate(ApunteFields.FechaApunte, ComparisonOperator.LessEqual, dtFechaUltimo))

        If Not lsApunteTipo Is Nothing Then
            oFilterAux = New PredicateExpression
            For Each oApunteTipo In lsApunteTipo
                ' The first term uses Add and the rest AddWithOr, so the group reads tipo=a OR
                ' tipo=b OR ...; the whole group is then ANDed to the main filter.
                If oFilterAux.Count = 0 Then
                    oFilterAux.Add(New FieldCompareValuePredicate(ApunteFields.IdapunteTipo, ComparisonOperator.Equal, oApunteTipo))
                Else
                    oFilterAux.AddWithOr(New FieldCompareValuePredicate(ApunteFields.IdapunteTipo, ComparisonOperator.Equal, oApunteTipo))
                End If
            Next
            oFilter.AddWithAnd(oFilterAux)
        End If

        If Not lsEntidadTipo Is Nothing Then
            'Necesito el entity asociado al apunte... y me hace falta obtener la relación con la entidad destino
            oRecuperarMasDatosEnBloque = New RelationCollection
            ' Joins Entidad on IdentidadDestino so the EntidadFields.IdentidadTipo predicates
            ' below can be evaluated. The entity type condition therefore applies to the
            ' destination entity, not the origin. The relation is passed to GetMulti at the end.
            oRecuperarMasDatosEnBloque.Add(ApunteEntity.Relations.EntidadEntityUsingIdentidadDestino)
            oFilterAux = New PredicateExpression
            For Each oEntidadTipo In lsEntidadTipo
                If oFilterAux.Count = 0 Then
                    oFilterAux.Add(New FieldCompareValuePredicate(EntidadFields.IdentidadTipo, ComparisonOperator.Equal, oEntidadTipo))
                Else
                    oFilterAux.AddWithOr(New FieldCompareValuePredicate(EntidadFields.IdentidadTipo, ComparisonOperator.Equal, oEntidadTipo))
                End If
            Next
            oFilter.AddWithAnd(oFilterAux)
        End If

        If Not lsEntidad Is Nothing Then
            oFilterAux = New PredicateExpression
            ' Each ID adds both a destination term and an origin term, so an apunte matches when
            ' either side is in the list.
            For Each iEntidad In lsEntidad
                If oFilterAux.Count = 0 Then
                    oFilterAux.Add(New FieldCompareValuePredicate(ApunteFields.IdentidadDestino, ComparisonOperator.Equal, iEntidad))
                Else
                    oFilterAux.AddWithOr(New FieldCompareValuePredicate(ApunteFields.IdentidadDestino, ComparisonOperator.Equal, iEntidad))
                End If
                oFilterAux.AddWithOr(New FieldCompareValuePredicate(ApunteFields.IdentidadOrigen, ComparisonOperator.Equal, iEntidad))
            Next
            oFilter.AddWithAnd(oFilterAux)
        End If

        If Not lsEstatus Is Nothing Then
            oFilterAux = New PredicateExpression
            For Each oEstatus In lsEstatus
                If oFilterAux.Count = 0 Then
                    oFilterAux.Add(New FieldCompareValuePredicate(ApunteFields.IdapunteEstatus, ComparisonOperator.Equal, oEstatus))
                Else
                    oFilterAux.AddWithOr(New FieldCompareValuePredicate(ApunteFields.IdapunteEstatus, ComparisonOperator.Equal, oEstatus))
                End If
            Next
            oFilter.AddWithAnd(oFilterAux)
        End If

        'Ahora filtros de Cliente o Proveedor
        If Not lsCliente Is Nothing Or Not lsProveedor Is Nothing Then
            Dim ofilterC As IPredicateExpression = Nothing
            ' The enclosing test is true when either list is given, because Not binds more tightly
            ' than Or there. Clients and providers share this single OR group.
            oFilterAux = New PredicateExpression

            'Filtro de clientes
            If Not lsCliente Is Nothing Then
                For Each iCliente In lsCliente
                    ' -99 means cobros without a client: it adds tipo=Cobro AND Idcliente IS NULL
                    ' as one OR alternative.
                    If iCliente = -99 Then
                        ofilterC = New PredicateExpression
                        ofilterC.Add(New FieldCompareValuePredicate(ApunteFields.IdapunteTipo, ComparisonOperator.Equal, enDBApunteTipo.Cobro))
                        ofilterC.AddWithAnd(New FieldCompareNullPredicate(ApunteFields.Idcliente))
                        If oFilterAux.Count = 0 Then
                            oFilterAux.Add(ofilterC)
                        Else
                            oFilterAux.AddWithOr(ofilterC)
                        End If

                    Else
                        If oFilterAux.Count = 0 Then
                            oFilterAux.Add(New FieldCompareValuePredicate(ApunteFields.Idcliente, ComparisonOperator.Equal, iCliente))
                        Else
                            oFilterAux.AddWithOr(New FieldCompareValuePredicate(ApunteFields.Idcliente, ComparisonOperator.Equal, iCliente))
                        End If
                    End If
                Next
            Else
                ' With no client list every cobro is allowed, so a provider-only selection still
                ' keeps cobros. With lsCliente Nothing and lsProveedor {4}, the group is
                ' tipo=Cobro OR Idproveedor=4.
                oFilterAux.AddWithOr(New FieldCompareValuePredicate(ApunteFields.IdapunteTipo, ComparisonOperator.Equal, enDBApunteTipo.Cobro))
            End If

            'Filtro de proveedores
            If Not lsProveedor Is Nothing Then
                For Each iProveedor In lsProveedor
                    ' -99 here means pagos without a provider: tipo=Pago AND Idproveedor IS NULL.
                    If iProveedor = -99 Then
                        ofilterC = New PredicateExpression
                        ofilterC.Add(New FieldCompareValuePredicate(ApunteFields.IdapunteTipo, ComparisonOperator.Equal, enDBApunteTipo.Pago))
                        ofilterC.AddWithAnd(New FieldCompareNullPredicate(ApunteFields.Idproveedor))
                        If oFilterAux.Count = 0 Then
                            oFilterAux.Add(ofilterC)
                        Else
                            oFilterAux.AddWithOr(ofilterC)
                        End If

                    Else
                        If oFilterAux.Count = 0 Then
                            oFilterAux.Add(New FieldCompareValuePredicate(ApunteFields.Idproveedor, ComparisonOperator.Equal, iProveedor))
                        Else
                            oFilterAux.AddWithOr(New FieldCompareValuePredicate(ApunteFields.Idproveedor, ComparisonOperator.Equal, iProveedor))
                        End If
                    End If
                Next
            Else
                ' With no provider list every pago is allowed. With a client list {2} and no
                ' provider list, the group is Idcliente=2 OR tipo=Pago.
                oFilterAux.AddWithOr(New FieldCompareValuePredicate(ApunteFields.IdapunteTipo, ComparisonOperator.Equal, enDBApunteTipo.Pago))
            End If

            oFilter.AddWithAnd(oFilterAux)
        End If

#End Region

#Region " Ordenación de los datos "

        oOrdenacion = New SortExpression
        oOrdenacion.Add(New SortClause(ApunteFields.FechaApunte, SortOperator.Ascending))
        ' Idapunte breaks ties, so apuntes of the same date come back in a fixed order.
        oOrdenacion.Add(New SortClause(ApunteFields.Idapunte, SortOperator.Ascending))


#End Region

#Region " Recuperamos los datos "

        oApunteColeccion = New ApunteCollection
        ' oRecuperarMasDatosEnBloque is Nothing unless lsEntidadTipo was given, and in that case
        ' the join is required by the entity type predicates.
        oApunteColeccion.GetMulti(oFilter, 0, oOrdenacion, oRecuperarMasDatosEnBloque)

#End Region

        Return oApunteColeccion

    End Function

    ''' <summary>
    ''' Search driven by a dictionary of criteria: each key present adds one AND condition and
    ''' absent keys add none. Values are cast to the type each key expects: text for free concepto,
    ''' factura and notas, List(Of String) for the concepto list, a number for saldo and List(Of
    ''' Integer) for the entity, status, type, client and provider keys. A value of another type
    ''' throws at the cast.
    ''' </summary>
    Public Shared Function ObtenerApuntesBusqueda(ByVal iIDEmpresa As Integer, ByVal dicCriterioBusqueda As Dictionary(Of enDBCriterioBusquedaApunte, Object)) As ApunteCollection
        '-----------------------------------------------------------------------------------------------------------------------------
        ' Recupera los apuntes del periodo seleccionado
        '-----------------------------------------------------------------------------------------------------------------------------
        Dim oApunteColeccion As ApunteCollection = Nothing
        Dim Filtro As IPredicateExpression
        Dim oOrForFiltro As IPredicateExpression
        Dim oAndFiltro As IPredicateExpression
        Dim liEntidad As List(Of Integer) = Nothing
        Dim liEstatus As List(Of Integer) = Nothing
        Dim liCliente As List(Of Integer) = Nothing
        Dim liProveedor As List(Of Integer) = Nothing
        Dim oOrdenacion As ISortExpression = Nothing
        Dim iAux As Integer = -1
        Dim liConcepto As List(Of String) = Nothing
        Dim strAuxConcepto As String = String.Empty
        Filtro = New PredicateExpression

#Region " Filtro "

        ' Every search is limited to the company. The key tests below use Not ContainsKey(k) =
        ' False, and because = binds more tightly than Not, this reads as ContainsKey(k).
        Filtro.Add(New FieldCompareValuePredicate(ApunteFields.Idempresa, ComparisonOperator.Equal, iIDEmpresa))

        'Vamos a filtrar por concepto libre y concepto lista
        If Not dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaApunte.ConceptoLibre) = False Or _
                    Not dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaApunte.ConceptoLista) = False Then
            oOrForFiltro = New PredicateExpression
            If Not dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaApunte.ConceptoLibre) = False Then
                ' The free text is wrapped in % so it matches anywhere in the concepto. List
                ' entries are used as given, so they match whole unless they carry their own
                ' wildcards.
                oOrForFiltro.AddWithOr(New FieldLikePredicate(ApunteFields.ConceptoApunte, "%" & CStr(dicCriterioBusqueda(enDBCriterioBusquedaApunte.ConceptoLibre)) & "%"))
            End If
            If Not dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaApunte.ConceptoLista) = False Then
                If Not dicCriterioBusqueda(enDBCriterioBusquedaApunte.ConceptoLista) Is Nothing Then
                    liConcepto = CType(dicCriterioBusqueda(enDBCriterioBusquedaApunte.ConceptoLista), List(Of String))
                    For Each strAuxConcepto In liConcepto
                        oOrForFiltro.AddWithOr(New FieldLikePredicate(ApunteFields.ConceptoApunte, strAuxConcepto))
                    Next
                End If
            End If
            ' The group stays empty when only ConceptoLista is present and its value is Nothing;
            ' this check avoids ANDing an empty group.
            If oOrForFiltro.Count > 0 Then
                Filtro.AddWithAnd(oOrForFiltro)
            End If
        End If

        'FacturaApunte
        If Not dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaApunte.FacturaApunte) = False Then
            ' Matches the text anywhere in the invoice field.
            Filtro.AddWithAnd(New FieldLikePredicate(ApunteFields.FacturaApunte, "%" & CStr(dicCriterioBusqueda(enDBCriterioBusquedaApunte.FacturaApunte)) & "%"))
        End If

        'FechaInicialApunte
        If Not dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaApunte.FechaInicialApunte) = False Then
            ' The dictionary value is compared as given, without a cast, and both date bounds are
            ' inclusive.
            Filtro.AddWithAnd(New FieldCompareValuePredicate(ApunteFields.FechaApunte, ComparisonOperator.GreaterEqual, dicCriterioBusqueda(enDBCriterioBusquedaApunte.FechaInicialApunte)))
        End If

        'FechaUltimoApunte
        If Not dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaApunte.FechaUltimoApunte) = False Then
            Filtro.AddWithAnd(New FieldCompareValuePredicate(ApunteFields.FechaApunte, ComparisonOperator.LessEqual, dicCriterioBusqueda(enDBCriterioBusquedaApunte.FechaUltimoApunte)))
        End If

        'NotasApunte
        If Not dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaApunte.NotasApunte) = False Then
            Filtro.AddWithAnd(New FieldLikePredicate(ApunteFields.NotasApunte, "%" & CStr(dicCriterioBusqueda(enDBCriterioBusquedaApunte.NotasApunte)) & "%"))
        End If

        'SaldoApunte
        If Not dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaApunte.SaldoApunte) = False Then
            ' Saldo is matched with its sign: inflow types must equal the value, and outflow types
            ' must equal its negation. A value of 150 matches a Cobro, IncrementoCajaOBanco or
            ' Transferencia with SaldoApunte 150, and a Pago or DecrementoCajaOBanco with
            ' SaldoApunte -150.
            oOrForFiltro = New PredicateExpression

            'Obtengo los apuntes que hacen que la cuenta aumente
            oAndFiltro = New PredicateExpression
            oAndFiltro.Add(New FieldCompareValuePredicate(ApunteFields.IdapunteTipo, ComparisonOperator.Equal, enDBApunteTipo.Cobro))
            oAndFiltro.AddWithAnd(New FieldCompareValuePredicate(ApunteFields.SaldoApunte, ComparisonOperator.Equal, dicCriterioBusqueda(enDBCriterioBusquedaApunte.SaldoApunte)))
            oOrForFiltro.Add(oAndFiltro)
            oAndFiltro = New PredicateExpression
            oAndFiltro.Add(New FieldCompareValuePredicate(ApunteFields.IdapunteTipo, ComparisonOperator.Equal, enDBApunteTipo.IncrementoCajaOBanco))
            oAndFiltro.AddWithAnd(New FieldCompareValuePredicate(ApunteFields.SaldoApunte, ComparisonOperator.Equal, dicCriterioBusqueda(enDBCriterioBusquedaApunte.SaldoApunte)))
            oOrForFiltro.AddWithOr(oAndFiltro)
            oAndFiltro = New PredicateExpression
            oAndFiltro.Add(New FieldCompareValuePredicate(ApunteFields.IdapunteTipo, ComparisonOperator.Equal, enDBApunteTipo.Transferencia))
            oAndFiltro.AddWithAnd(New FieldCompareValuePredicate(ApunteFields.SaldoApunte, ComparisonOperator.Equal, dicCriterioBusqueda(enDBCriterioBusquedaApunte.SaldoApunte)))
            oOrForFiltro.AddWithOr(oAndFiltro)

            'Obtengo los apuntes que hacen que la cuenta disminuya
            oAndFiltro = New PredicateExpression
            oAndFiltro.Add(New FieldCompareValuePredicate(ApunteFields.IdapunteTipo, ComparisonOperator.Equal, enDBApunteTipo.Pago))
            ' CDbl is needed to negate the Object value; a value that cannot convert to Double
            ' throws here.
            oAndFiltro.AddWithAnd(New FieldCompareValuePredicate(ApunteFields.SaldoApunte, ComparisonOperator.Equal, -CDbl(dicCriterioBusqueda(enDBCriterioBusquedaApunte.SaldoApunte))))
            oOrForFiltro.AddWithOr(oAndFiltro)
            oAndFiltro = New PredicateExpression
            oAndFiltro.Add(New FieldCompareValuePredicate(ApunteFields.IdapunteTipo, ComparisonOperator.Equal, enDBApunteTipo.DecrementoCajaOBanco))
            oAndFiltro.AddWithAnd(New FieldCompareValuePredicate(ApunteFields.SaldoApunte, ComparisonOperator.Equal, -CDbl(dicCriterioBusqueda(enDBCriterioBusquedaApunte.SaldoApunte))))
            oOrForFiltro.AddWithOr(oAndFiltro)

            Filtro.AddWithAnd(oOrForFiltro)
        End If

        'EntidadOrigen y EntidadDestino
        If Not dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaApunte.EntidadOrigen) = False Or _
                    Not dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaApunte.EntidadDestino) = False Then
            oOrForFiltro = New PredicateExpression
            If Not dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaApunte.EntidadOrigen) = False Then
                liEntidad = CType(dicCriterioBusqueda(enDBCriterioBusquedaApunte.EntidadOrigen), List(Of Integer))
                ' A -1 anywhere in the list means any origin, so no origin terms are added.
                If Not liEntidad.Contains(-1) Then
                    For Each iAux In liEntidad
                        oOrForFiltro.AddWithOr(New FieldCompareValuePredicate(ApunteFields.IdentidadOrigen, ComparisonOperator.Equal, iAux))
                    Next
                End If
            End If
            If Not dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaApunte.EntidadDestino) = False Then
                liEntidad = CType(dicCriterioBusqueda(enDBCriterioBusquedaApunte.EntidadDestino), List(Of Integer))
                If Not liEntidad.Contains(-1) Then
                    For Each iAux In liEntidad
                        oOrForFiltro.AddWithOr(New FieldCompareValuePredicate(ApunteFields.IdentidadDestino, ComparisonOperator.Equal, iAux))
                    Next
                Else
                    'Añadiremos los apuntes sin entidad destino
                    If oOrForFiltro.Count > 0 Then
                        ' Added only when origin terms exist. Origin {5} with destination {-1}
                        ' gives IdentidadOrigen=5 OR IdentidadDestino IS NULL.
                        oOrForFiltro.AddWithOr(New FieldCompareNullPredicate(ApunteFields.IdentidadDestino))
                    End If
                End If
            End If
            ' Filtro already holds the company predicate at this point, so the origin and
            ' destination group is ANDed.
            If Filtro.Count > 0 Then
                Filtro.AddWithAnd(oOrForFiltro)
            End If
        End If

        'TipoEstatusApunte
        If Not dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaApunte.TipoEstatusApunte) = False Then
            liEstatus = CType(dicCriterioBusqueda(enDBCriterioBusquedaApunte.TipoEstatusApunte), List(Of Integer))
            ' A -1 in the list means all statuses, so no status condition is added.
            If Not liEstatus.Contains(-1) Then
                oOrForFiltro = New PredicateExpression
                For Each iAux In liEstatus
                    oOrForFiltro.AddWithOr(New FieldCompareValuePredicate(ApunteFields.IdapunteEstatus, ComparisonOperator.Equal, iAux))
                Next
                Filtro.AddWithAnd(oOrForFiltro)
            End If
        End If

        'TipoApunte
        If Not dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaApunte.TipoApunte) = False Then
            ' liEstatus is reused to hold the apunte type list, and -1 again means all types.
            liEstatus = CType(dicCriterioBusqueda(enDBCriterioBusquedaApunte.TipoApunte), List(Of Integer))
            If Not liEstatus.Contains(-1) Then
                oOrForFiltro = New PredicateExpression
                For Each iAux In liEstatus
                    oOrForFiltro.AddWithOr(New FieldCompareValuePredicate(ApunteFields.IdapunteTipo, ComparisonOperator.Equal, iAux))
                Next
                Filtro.AddWithAnd(oOrForFiltro)
            End If
        End If

        'ClienteApunte
        If Not dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaApunte.ClienteApunte) = False Then
            liCliente = CType(dicCriterioBusqueda(enDBCriterioBusquedaApunte.ClienteApunte), List(Of Integer))
            If Not liCliente.Contains(-1) Then
                oOrForFiltro = New PredicateExpression
                For Each iAux In liCliente
                    ' Null and explicit IDs combine by OR: {-99, 12} gives Idcliente IS NULL OR
                    ' Idcliente=12.
                    If iAux = -99 Then
                        'Es el caso en que buscamos apuntes de clientes NULOS
                        oOrForFiltro.AddWithOr(New FieldCompareNullPredicate(ApunteFields.Idcliente))
                    Else
                        'Es el caso de que se ha seleccionado un cliente por su ID
                        oOrForFiltro.AddWithOr(New FieldCompareValuePredicate(ApunteFields.Idcliente, ComparisonOperator.Equal, iAux))
                    End If
                Next
                Filtro.AddWithAnd(oOrForFiltro)
            End If
        End If

        'ProveedorApunte
        If Not dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaApunte.ProveedorApunte) = False Then
            liProveedor = CType(dicCriterioBusqueda(enDBCriterioBusquedaApunte.ProveedorApunte), List(Of Integer))
            If Not liProveedor.Contains(-1) Then
                oOrForFiltro = New PredicateExpression
                For Each iAux In liProveedor
                    ' Same rule as for clients: {-99, 7} gives Idproveedor IS NULL OR
                    ' Idproveedor=7.
                    If iAux = -99 Then
                        'Es el caso en que buscamos apuntes de proveedores NULOS
                        oOrForFiltro.AddWithOr(New FieldCompareNullPredicate(ApunteFields.Idproveedor))
                    Else
                        'Es el caso de que se ha seleccionado un proveedor por su ID
                        oOrForFiltro.AddWithOr(New FieldCompareValuePredicate(ApunteFields.Idproveedor, ComparisonOperator.Equal, iAux))
                    End If
                Next
                Filtro.AddWithAnd(oOrForFiltro)
            End If
        End If


#End Region

#Region " Ordenación de los datos "

        oOrdenacion = New SortExpression
        ' Only the date is sorted, so the order among apuntes of the same date is not fixed.
        oOrdenacion.Add(New SortClause(ApunteFields.FechaApunte, SortOperator.Ascending))

#End Region

#Region " Recuperamos los datos "

        oApunteColeccion = New ApunteCollection
        ' A limit of 0 returns every matching apunte.
        oApunteColeccion.GetMulti(Filtro, 0, oOrdenacion)

#End Region

        Return oApunteColeccion

    End Function

#End Region

End Class
