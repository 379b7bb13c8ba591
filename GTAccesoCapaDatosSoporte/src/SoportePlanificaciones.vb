' Reads and writes plans for one company through LLBLGen Pro self-servicing entities and
' collections. The read methods build a predicate expression on plan fields, sometimes add a
' relation to the entity table, set a sort order and fetch with GetMulti. The search method turns
' each key in its criteria dictionary into one AND-ed condition, often an OR-group built from a
' list. The write methods share one transaction rule: they use the caller's transaction when one
' is passed, and otherwise open their own ReadCommitted transaction, which they commit, roll back
' and dispose themselves. Each plan is saved before its apuntes are handled, because every apunte
' is linked to the plan's Idplan and goes through SoporteApunte on the same transaction.
Imports CysaTo

Public Class SoportePlanificaciones

    ''' <summary>
    ''' Returns the company's plans sorted by start date, oldest first. Logically deleted plans
    ''' (EsBorradoPlan true) are left out unless bIncluirEliminados is True.
    ''' </summary>
    Public Shared Function ObtenerPlanificaciones(iIDEmpresa As Integer, Optional bIncluirEliminados As Boolean = False) As CollectionClasses.PlanCollection

        Dim oPlanCollection As CollectionClasses.PlanCollection = Nothing
        Dim oPredicate As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = Nothing
        Dim oOrdenacion As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression = Nothing

        'filtramos

        oPredicate = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression
        ' The company filter is always the first condition, so rows from other companies never
        ' reach the result.
        oPredicate.Add(HelperClasses.PlanFields.Idempresa = iIDEmpresa)
        If Not bIncluirEliminados Then
            oPredicate.AddWithAnd(HelperClasses.PlanFields.EsBorradoPlan = False)
        End If

        'ordenamos

        oOrdenacion = New SD.LLBLGen.Pro.ORMSupportClasses.SortExpression
        ' In LLBLGen, Or between a field and a SortOperator builds the sort clause; it is not a
        ' boolean Or.
        oOrdenacion.Add(HelperClasses.PlanFields.FechaInicialPlan Or SD.LLBLGen.Pro.ORMSupportClasses.SortOperator.Ascending)

        'consultamos

        oPlanCollection = New CollectionClasses.PlanCollection
        ' A maximum of 0 places no limit on the row count, so every matching plan is loaded.
        oPlanCollection.GetMulti(oPredicate, 0, oOrdenacion)

        Return oPlanCollection

    End Function

    ''' <summary>
    ''' Builds one query from whichever criteria keys are present; a missing key adds no condition.
    ''' Each list criterion treats -1 as "all" and skips its filter. Values are cast directly, so a
    ''' list key must hold a List(Of Integer) (List(Of String) for ConceptoListaPlan), or CType
    ''' throws.
    ''' </summary>
    Public Shared Function ObtenerPlanificacionesBusqueda(iIDEmpresa As Integer, dicCriterioBusqueda As Dictionary(Of enDBCriterioBusquedaPlanificacion, Object), Optional bIncluirEliminados As Boolean = False) As CollectionClasses.PlanCollection

        Dim oPlanCollection As CollectionClasses.PlanCollection = Nothing
        Dim oPredicate As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = Nothing
        Dim oColeccionPredicate As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = Nothing
        Dim oColeccionPredicate2 As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = Nothing
        Dim oListSelected As List(Of Integer) = Nothing
        Dim oListConceptoSelected As List(Of String) = Nothing
        Dim oRelations As SD.LLBLGen.Pro.ORMSupportClasses.IRelationCollection = Nothing
        Dim oOrdenacion As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression = Nothing
        Dim iID As Integer = -1
        Dim StrConceptoItemActual As String = String.Empty

        Dim bIncluirFrequencia As Boolean = False

        'filtramos

        oPredicate = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression
        oPredicate.Add(HelperClasses.PlanFields.Idempresa = iIDEmpresa)
        If Not bIncluirEliminados Then
            ' Add on a non-empty predicate expression joins with And, so this behaves like
            ' AddWithAnd in the other method.
            oPredicate.Add(HelperClasses.PlanFields.EsBorradoPlan = False)
        End If

        'evaluamos las marcas

        If dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaPlanificacion.ConceptoPlan) Or dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaPlanificacion.ConceptoListaPlan) Then

            oColeccionPredicate = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()

            If dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaPlanificacion.ConceptoPlan) Then
                ' Mod on a field builds a LIKE predicate; the % wildcards on both sides make this
                ' a substring match. For example, "alq" matches "Alquiler local" only where the
                ' database collation ignores case.
                oColeccionPredicate.AddWithOr(HelperClasses.PlanFields.ConceptoPlan Mod ("%" & CStr(dicCriterioBusqueda(enDBCriterioBusquedaPlanificacion.ConceptoPlan)) & "%"))
            End If

            If dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaPlanificacion.ConceptoListaPlan) AndAlso dicCriterioBusqueda(enDBCriterioBusquedaPlanificacion.ConceptoListaPlan) IsNot Nothing Then
                oListConceptoSelected = CType(dicCriterioBusqueda(enDBCriterioBusquedaPlanificacion.ConceptoListaPlan), List(Of String))
                For Each StrConceptoItemActual In oListConceptoSelected
                    ' List items get no wildcards added, so each one matches the whole concept
                    ' text unless the item itself contains % or _.
                    oColeccionPredicate.AddWithOr(HelperClasses.PlanFields.ConceptoPlan Mod StrConceptoItemActual)
                Next
            End If

            'evaluamos que hay al menos un criterio
            If oColeccionPredicate.Count > 0 Then
                oPredicate.AddWithAnd(oColeccionPredicate)
            End If
        End If

        If dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaPlanificacion.FacturaPlan) Then
            ' Substring match on the invoice field, built the same way as the concept text.
            oPredicate.AddWithAnd(HelperClasses.PlanFields.FacturaApuntePlan Mod ("%" & CStr(dicCriterioBusqueda(enDBCriterioBusquedaPlanificacion.FacturaPlan)) & "%"))
        End If

        If dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaPlanificacion.FechaInicialPlan) Then
            ' Keeps plans that start on or after the given date. Together with FechaUltimoPlan,
            ' this keeps plans that fall within both dates.
            oPredicate.AddWithAnd(HelperClasses.PlanFields.FechaInicialPlan >= dicCriterioBusqueda(enDBCriterioBusquedaPlanificacion.FechaInicialPlan))
        End If

        If dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaPlanificacion.FechaUltimoPlan) Then
            ' Uses FechaUltimoPlan, the plan's last date, not its start date, so a plan passes
            ' only if it has ended by the given date.
            oPredicate.AddWithAnd(HelperClasses.PlanFields.FechaUltimoPlan <= dicCriterioBusqueda(enDBCriterioBusquedaPlanificacion.FechaUltimoPlan))
        End If

        If dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaPlanificacion.NotasPlan) Then
            oPredicate.AddWithAnd(HelperClasses.PlanFields.NotasPlan Mod ("%" & CStr(dicCriterioBusqueda(enDBCriterioBusquedaPlanificacion.NotasPlan)) & "%"))
        End If

        If dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaPlanificacion.NroApuntesPlan) Then
            ' Minimum count: plans with at least this many apuntes pass.
            oPredicate.AddWithAnd(HelperClasses.PlanFields.NroApuntesPlan >= dicCriterioBusqueda(enDBCriterioBusquedaPlanificacion.NroApuntesPlan))
        End If

        If dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaPlanificacion.PorcentajePlan) Then
            oPredicate.AddWithAnd(HelperClasses.PlanFields.PorcentajePlan = dicCriterioBusqueda(enDBCriterioBusquedaPlanificacion.PorcentajePlan))
        End If

        ' One amount is matched against a signed default balance. Income-like types store it as
        ' given and outgoing types store it negated. For example, SaldoPlan = 100 matches a Cobro,
        ' IncrementoCajaOBanco or Transferencia plan with SaldoDefaultPlan 100, or a Pago or
        ' DecrementoCajaOBanco plan with -100.
        If dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaPlanificacion.SaldoPlan) Then

            oColeccionPredicate = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression

            oColeccionPredicate2 = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression
            ' Each inner expression pairs an apunte type with its amount, and the outer expression
            ' ORs the pairs.
            oColeccionPredicate2.Add(HelperClasses.PlanFields.IdapunteTipo = enDBApunteTipo.Cobro)

            oColeccionPredicate2.AddWithAnd(HelperClasses.PlanFields.SaldoDefaultPlan = dicCriterioBusqueda(enDBCriterioBusquedaPlanificacion.SaldoPlan))
            oColeccionPredicate.Add(oColeccionPredicate2)

            oColeccionPredicate2 = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression
            oColeccionPredicate2.Add(HelperClasses.PlanFields.IdapunteTipo = enDBApunteTipo.IncrementoCajaOBanco)
            oColeccionPredicate2.AddWithAnd(HelperClasses.PlanFields.SaldoDefaultPlan = dicCriterioBusqueda(enDBCriterioBusquedaPlanificacion.SaldoPlan))
            oColeccionPredicate.AddWithOr(oColeccionPredicate2)

            oColeccionPredicate2 = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression
            oColeccionPredicate2.Add(HelperClasses.PlanFields.IdapunteTipo = enDBApunteTipo.Transferencia)
            oColeccionPredicate2.AddWithAnd(HelperClasses.PlanFields.SaldoDefaultPlan = dicCriterioBusqueda(enDBCriterioBusquedaPlanificacion.SaldoPlan))
            oColeccionPredicate.AddWithOr(oColeccionPredicate2)

            oColeccionPredicate2 = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression
            oColeccionPredicate2.Add(HelperClasses.PlanFields.IdapunteTipo = enDBApunteTipo.Pago)
            ' CDbl is needed so the value can be negated; a value that cannot be converted to
            ' Double throws here.
            oColeccionPredicate2.AddWithAnd(HelperClasses.PlanFields.SaldoDefaultPlan = -CDbl(dicCriterioBusqueda(enDBCriterioBusquedaPlanificacion.SaldoPlan)))
            oColeccionPredicate.AddWithOr(oColeccionPredicate2)

            oColeccionPredicate2 = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression
            oColeccionPredicate2.Add(HelperClasses.PlanFields.IdapunteTipo = enDBApunteTipo.DecrementoCajaOBanco)
            oColeccionPredicate2.AddWithAnd(HelperClasses.PlanFields.SaldoDefaultPlan = -CDbl(dicCriterioBusqueda(enDBCriterioBusquedaPlanificacion.SaldoPlan)))
            oColeccionPredicate.AddWithOr(oColeccionPredicate2)

            oPredicate.AddWithAnd(oColeccionPredicate)

        End If

        If dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaPlanificacion.EntidadTipo) Then
            oListSelected = CType(dicCriterioBusqueda(enDBCriterioBusquedaPlanificacion.EntidadTipo), List(Of Integer))
            If Not oListSelected.Contains(-1) Then 'ignoramos si marcan Seleccionamos Todas (-1)

                ' This is the only criterion that needs another table. oRelations stays Nothing
                ' otherwise, and GetMulti then queries plans alone.
                oRelations = New SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection
                ' Joins each plan to the entity named in IdentidadDestino, so the filter on the
                ' next lines refers to the destination entity's type.
                oRelations.Add(EntityClasses.PlanEntity.Relations.EntidadEntityUsingIdentidadDestino)

                oColeccionPredicate = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression
                For Each iID In oListSelected
                    oColeccionPredicate.AddWithOr(HelperClasses.EntidadFields.IdentidadTipo = iID)
                Next
                oPredicate.AddWithAnd(oColeccionPredicate)

            End If
        End If

        If dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaPlanificacion.Entidad) Then
            oListSelected = CType(dicCriterioBusqueda(enDBCriterioBusquedaPlanificacion.Entidad), List(Of Integer))
            If Not oListSelected.Contains(-1) Then 'ignoramos si marcan Seleccionamos Todas (-1)
                oColeccionPredicate = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression
                For Each iID In oListSelected
                    ' Filters on the plan's own destination column, so no join is needed, unlike
                    ' the entity-type criterion above.
                    oColeccionPredicate.AddWithOr(HelperClasses.PlanFields.IdentidadDestino = iID)
                Next
                oPredicate.AddWithAnd(oColeccionPredicate)
            End If
        End If

        If dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaPlanificacion.TipoFrecuenciaPlan) Then
            oListSelected = CType(dicCriterioBusqueda(enDBCriterioBusquedaPlanificacion.TipoFrecuenciaPlan), List(Of Integer))
            If Not oListSelected.Contains(-1) Then 'ignoramos si marcan Seleccionamos Todas (-1)
                oColeccionPredicate = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression
                For Each iID In oListSelected
                    oColeccionPredicate.AddWithOr(HelperClasses.PlanFields.IdplanFrecuenciaTipo = iID)
                Next
                ' The value 9 in the list also turns on the frequency threshold below, along with
                ' the selected types.
                If oListSelected.Contains(9) Then
                    bIncluirFrequencia = True
                End If
                oPredicate.AddWithAnd(oColeccionPredicate)
            Else
                'si es Seleccionamos Todas (-1), activamos la marca para incluir el criterio de búsqueda por frequencia
                bIncluirFrequencia = True
            End If
        End If

        If dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaPlanificacion.TipoApuntePlan) Then
            oListSelected = CType(dicCriterioBusqueda(enDBCriterioBusquedaPlanificacion.TipoApuntePlan), List(Of Integer))
            If Not oListSelected.Contains(-1) Then 'ignoramos si marcan Seleccionamos Todas (-1)
                oColeccionPredicate = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression
                For Each iID In oListSelected
                    oColeccionPredicate.AddWithOr(HelperClasses.PlanFields.IdapunteTipo = iID)
                Next
                oPredicate.AddWithAnd(oColeccionPredicate)
            End If
        End If

        If dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaPlanificacion.ClientePlan) Then
            oListSelected = CType(dicCriterioBusqueda(enDBCriterioBusquedaPlanificacion.ClientePlan), List(Of Integer))
            If Not oListSelected.Contains(-1) Then 'ignoramos si marcan Seleccionamos Todas (-1)
                oColeccionPredicate = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression
                For Each iID In oListSelected
                    ' -99 is a marker for "no client" and becomes an IS NULL test. For example,
                    ' {5, -99} keeps plans whose client is 5 or has no client.
                    If iID = -99 Then
                        oColeccionPredicate.AddWithOr(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareNullPredicate(HelperClasses.PlanFields.Idcliente))
                    Else
                        oColeccionPredicate.AddWithOr(HelperClasses.PlanFields.Idcliente = iID)
                    End If
                Next

                oPredicate.AddWithAnd(oColeccionPredicate)
            End If
        End If

        If dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaPlanificacion.ProveedorPlan) Then
            oListSelected = CType(dicCriterioBusqueda(enDBCriterioBusquedaPlanificacion.ProveedorPlan), List(Of Integer))
            If Not oListSelected.Contains(-1) Then 'ignoramos si marcan Seleccionamos Todas (-1)
                oColeccionPredicate = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression
                For Each iID In oListSelected
                    ' Same -99 marker as for clients: it matches plans with no supplier.
                    If iID = -99 Then
                        oColeccionPredicate.AddWithOr(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareNullPredicate(HelperClasses.PlanFields.Idproveedor))
                    Else
                        oColeccionPredicate.AddWithOr(HelperClasses.PlanFields.Idproveedor = iID)
                    End If
                Next
                oPredicate.AddWithAnd(oColeccionPredicate)
            End If
        End If

        'para el criterio frequencia usamos directamente el NroApuntesPlan, pues en la tabla frequencia guarda el número de repeticiones aconsejadas;
        'evaluamos que hay criterios de frequencia y que no hay seleccionada ninguna frequencia concreta
        If dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaPlanificacion.Frequencia) And bIncluirFrequencia Then
            ' The threshold is read from the Frequencia entry and compared with NroApuntesPlan.
            ' That key is checked above, so the lookup only runs when it is present.
            oPredicate.AddWithAnd(HelperClasses.PlanFields.NroApuntesPlan >= dicCriterioBusqueda(enDBCriterioBusquedaPlanificacion.Frequencia))
        End If

        'ordenamos

        oOrdenacion = New SD.LLBLGen.Pro.ORMSupportClasses.SortExpression
        ' Search results are sorted by concept, not by start date as in ObtenerPlanificaciones.
        oOrdenacion.Add(HelperClasses.PlanFields.ConceptoPlan Or SD.LLBLGen.Pro.ORMSupportClasses.SortOperator.Ascending)

        'consultamos

        oPlanCollection = New CollectionClasses.PlanCollection()
        ' oRelations is passed so the join added for EntidadTipo is part of the query.
        oPlanCollection.GetMulti(oPredicate, 0, oOrdenacion, oRelations)

        Return oPlanCollection

    End Function

    ''' <summary>
    ''' Builds the entity from its key and returns it. No existence check is made here.
    ''' </summary>
    Public Shared Function ObtenerPlanificacion(iIDPlanificacion As Integer) As EntityClasses.PlanEntity

        Dim oPlan As EntityClasses.PlanEntity = Nothing

        'consultamos

        oPlan = New EntityClasses.PlanEntity(iIDPlanificacion)

        Return oPlan

    End Function

    ''' <summary>
    ''' Returns every frequency type, unfiltered, in the order of SequenciaFrequenciaTipo.
    ''' </summary>
    Public Shared Function ObtenerPlanFrecuenciaTipo() As CollectionClasses.PlanFrecuenciaTipoCollection

        Dim oFrecuenciaTipoColl As New CollectionClasses.PlanFrecuenciaTipoCollection
        Dim oOrdenacion As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression = Nothing

        oOrdenacion = New SD.LLBLGen.Pro.ORMSupportClasses.SortExpression
        oOrdenacion.Add(HelperClasses.PlanFrecuenciaTipoFields.SequenciaFrequenciaTipo Or SD.LLBLGen.Pro.ORMSupportClasses.SortOperator.Ascending)

        oFrecuenciaTipoColl = New CollectionClasses.PlanFrecuenciaTipoCollection
        ' Nothing as the filter means no WHERE clause is applied.
        oFrecuenciaTipoColl.GetMulti(Nothing, 0, oOrdenacion)

        Return oFrecuenciaTipoColl

    End Function

    ''' <summary>
    ''' Inserts a plan for the company and links new and existing apuntes to it. Either all of this
    ''' is saved or nothing is, but only when this method owns the transaction; with a caller's
    ''' transaction, committing and rolling back are left to the caller.
    ''' </summary>
    Public Shared Sub AgregarPlan(plan As EntityClasses.PlanEntity, ByVal dicApunteAgregar As Dictionary(Of Integer, EntityClasses.ApunteEntity), ByVal dicApunteCambiar As Dictionary(Of Integer, ApunteCambiar), iIDEmpresa As Integer, Optional ByVal trans As HelperClasses.Transaction = Nothing)

        Dim oApunteAgregar As EntityClasses.ApunteEntity = Nothing
        Dim oApunteCambiar As ApunteCambiar = Nothing

        ' Records whether this method created the transaction. Commit, rollback and dispose below
        ' are guarded by it, so a caller's transaction is never ended here.
        Dim esTransaccionghost As Boolean = False
        If trans Is Nothing Then
            trans = New HelperClasses.Transaction(System.Data.IsolationLevel.ReadCommitted, "AgregarPlan")
            esTransaccionghost = True
        Else
            esTransaccionghost = False
        End If

        Try
            'actualizamos los datos del plan

            plan.Idempresa = iIDEmpresa
            ' New plans always start as not deleted, whatever the entity held before.
            plan.EsBorradoPlan = False

            'save

            trans.Add(plan)
            ' Save must come before the loops, since they read plan.Idplan, which the insert
            ' fills.
            plan.Save()

            'agregamos los apuntes

            For Each oApunteAgregar In dicApunteAgregar.Values()
                oApunteAgregar.Idplan = plan.Idplan
                ' The apunte is saved on the same transaction, so a failure here also rolls back
                ' the plan insert when this method owns the transaction.
                SoporteApunte.AgregarApunte(oApunteAgregar, iIDEmpresa, trans)
            Next

            'cambiamos los apuntes

            For Each oApunteCambiar In dicApunteCambiar.Values()
                ' Existing apuntes are moved onto the new plan before they are saved.
                oApunteCambiar.Apunte.Idplan = plan.Idplan
                SoporteApunte.EditarApunte(oApunteCambiar.Apunte, trans)
            Next

            'commit
            If esTransaccionghost Then
                trans.Commit()
            End If

        Catch ex As Exception
            If esTransaccionghost Then
                trans.Rollback()
            End If
            ' The caller always receives a plain Exception carrying the original message and the
            ' original's inner exception.
            Throw New Exception(ex.Message, ex.InnerException)

        Finally

            If esTransaccionghost Then
                ' Dispose runs on success and on failure, and only for the transaction created
                ' here.
                trans.Dispose()
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Saves a plan on a transaction the caller must supply. Company and deleted flag are not set,
    ''' so the caller fills them, and commit and rollback are left to the caller.
    ''' </summary>
    Public Shared Sub AgregarPlanParaImportacion(plan As EntityClasses.PlanEntity, trans As HelperClasses.Transaction)

        Try

            trans.Add(plan)
            plan.Save()

        Catch ex As Exception

            Throw New Exception(ex.Message, ex.InnerException)

        End Try

    End Sub

    ''' <summary>
    ''' Saves changes to an existing plan, then adds, updates and removes its apuntes in that order,
    ''' on one transaction. The company id is used only for the new apuntes, and the plan's own
    ''' Idempresa is left unchanged.
    ''' </summary>
    Public Shared Sub EditarPlan(plan As EntityClasses.PlanEntity, ByVal dicApunteAgregar As Dictionary(Of Integer, EntityClasses.ApunteEntity), ByVal dicApunteCambiar As Dictionary(Of Integer, ApunteCambiar), ByVal dicApunteEliminar As Dictionary(Of Integer, EntityClasses.ApunteEntity), iIDEmpresa As Integer, bEliminarLogs As Boolean, Optional ByVal trans As HelperClasses.Transaction = Nothing)

        Dim oApunteAgregar As EntityClasses.ApunteEntity = Nothing
        Dim oApunteCambiar As ApunteCambiar = Nothing
        Dim oApunteEliminar As EntityClasses.ApunteEntity = Nothing

        Dim esTransaccionghost As Boolean = False
        If trans Is Nothing Then
            trans = New HelperClasses.Transaction(System.Data.IsolationLevel.ReadCommitted, "EditarPlan")
            esTransaccionghost = True
        Else
            esTransaccionghost = False
        End If

        Try
            'actualizamos los datos del plan

            plan.EsBorradoPlan = False

            'save

            trans.Add(plan)
            plan.Save()

            'agregamos los apuntes

            For Each oApunteAgregar In dicApunteAgregar.Values()
                oApunteAgregar.Idplan = plan.Idplan
                SoporteApunte.AgregarApunte(oApunteAgregar, iIDEmpresa, trans)
            Next

            'cambiamos los apuntes

            For Each oApunteCambiar In dicApunteCambiar.Values()
                ' Changed apuntes are saved as given; unlike in AgregarPlan, their Idplan is not
                ' reassigned.
                SoporteApunte.EditarApunte(oApunteCambiar.Apunte, trans)
            Next

            'eliminamos los apuntes

            For Each oApunteEliminar In dicApunteEliminar.Values()
                ' Each apunte is linked to this plan before removal. bEliminarLogs is passed
                ' unchanged to SoporteApunte.EliminarApunte.
                oApunteEliminar.Idplan = plan.Idplan
                SoporteApunte.EliminarApunte(oApunteEliminar, bEliminarLogs, trans)
            Next

            'commit
            If esTransaccionghost Then
                trans.Commit()
            End If

        Catch ex As Exception
            If esTransaccionghost Then
                trans.Rollback()
            End If
            Throw New Exception(ex.Message, ex.InnerException)

        Finally

            If esTransaccionghost Then
                trans.Dispose()
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Deletes a plan through a stored procedure, using only its Idplan, and uses the same
    ''' owned-or-caller transaction rule as the other write methods.
    ''' </summary>
    Public Shared Sub EliminarPlanificacion(plan As EntityClasses.PlanEntity, bEliminarLogs As Boolean, Optional ByVal trans As HelperClasses.Transaction = Nothing)

        Dim esTransaccionghost As Boolean = False
        If trans Is Nothing Then
            trans = New HelperClasses.Transaction(System.Data.IsolationLevel.ReadCommitted, "EliminarPlanificacion")
            esTransaccionghost = True
        Else
            esTransaccionghost = False
        End If

        Try

            'eliminamos el plan

            StoredProcedureCallerClasses.ActionProcedures.SpEliminarPlan(plan.Idplan, False, bEliminarLogs, trans)

            'commit
            If esTransaccionghost Then
                trans.Commit()
            End If

        Catch ex As Exception
            If esTransaccionghost Then
                trans.Rollback()
            End If
            ' The error is rethrown after any rollback, so callers learn that the delete failed.
            Throw New Exception(ex.Message, ex.InnerException)

        Finally

            If esTransaccionghost Then
                trans.Dispose()
            End If

        End Try

    End Sub

End Class
