' Static data-access helpers for concepts and concept groups, built on LLBLGen Pro self-servicing
' collections, typed views and stored-procedure callers. Each read builds a predicate expression,
' an optional relation collection that joins concepts to their group or apunte-type tables, and a
' sort expression. It then calls GetMulti or Fill with 0 as the row limit, which LLBLGen treats as
' no limit. The standalone writes open their own ReadCommitted Transaction, enlist every entity
' before saving it, commit on success, roll back and rethrow on failure, and dispose in Finally.
' The ParaImportacion variants enlist in a transaction owned by the caller and never commit, roll
' back or dispose it.
Option Strict On
Option Explicit On

Imports CysaTo
Imports CysaTo.HelperClasses
Imports CysaTo.CollectionClasses
Imports CysaTo.EntityClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.StoredProcedureCallerClasses

Public Class SoporteConceptos

#Region "Métodos Publicos"
    ''' <summary>
    ''' Concepts of one company, or of every company when iEmpresaID is 0 or negative. In that case
    ''' no join is built and relConceptos stays Nothing. Example: iEmpresaID=0 and
    ''' bIncluirNoActivas=True leave the predicate empty, so every concept is returned, sorted by
    ''' name.
    ''' </summary>
    Public Shared Function ObtenerConceptos(ByVal iEmpresaID As Integer, ByVal bIncluirNoActivas As Boolean) As CysaTo.CollectionClasses.ConceptoCollection
        Dim concepto As CysaTo.CollectionClasses.ConceptoCollection = Nothing
        Dim relConceptos As SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection = Nothing
        Dim prfConceptos As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = Nothing
        Dim sorConceptos As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression = Nothing

        prfConceptos = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression

        'Prepara relación
        If iEmpresaID > 0 Then

            ' The company id lives on the group table, not on Concepto, so the company filter
            ' needs this join to ConceptoGrupo.
            relConceptos = New SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection
            relConceptos.Add(ConceptoEntity.Relations.ConceptoGrupoEntityUsingIdconceptoGrupo)

            'Prepara filtro
            ' Empresa
            prfConceptos.AddWithAnd(New FieldCompareValuePredicate(ConceptoGrupoFields.Idempresa, ComparisonOperator.Equal, iEmpresaID))
        End If

        ' When inactive concepts are excluded, the active flag is ANDed with the company filter if
        ' one exists, or stands alone otherwise.
        If bIncluirNoActivas = False Then
            ' Sólo Activas
            prfConceptos.AddWithAnd(New FieldCompareValuePredicate(ConceptoFields.EsActivoConcepto, ComparisonOperator.Equal, True))
        End If

        'Prepara Orden
        sorConceptos = New SortExpression
        sorConceptos.Add(New SortClause(ConceptoFields.NombreConcepto, SortOperator.Ascending))

        'Obtiene los datos
        concepto = New CysaTo.CollectionClasses.ConceptoCollection
        ' relConceptos is Nothing when no company was given, so GetMulti queries the concept table
        ' alone.
        concepto.GetMulti(prfConceptos, 0, sorConceptos, relConceptos)

        Return concepto
    End Function

    ''' <summary>
    ''' Overload that always joins both the group and the ConceptoApunteTipo link tables. Unlike the
    ''' first overload, it applies the company filter even for 0 or negative ids.
    ''' </summary>
    Public Shared Function ObtenerConceptos(ByVal iEmpresaID As Integer, ByVal lsApunteTipo As List(Of Integer), ByVal bIncluirNoActivas As Boolean) As CysaTo.CollectionClasses.ConceptoCollection
        Dim concepto As CysaTo.CollectionClasses.ConceptoCollection = Nothing
        Dim relConceptos As SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection = Nothing
        Dim prfConceptos As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = Nothing
        Dim prfTipos As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = Nothing
        Dim sorConceptos As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression = Nothing

        prfConceptos = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression

        'Prepara relación
        relConceptos = New SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection
        relConceptos.Add(ConceptoEntity.Relations.ConceptoGrupoEntityUsingIdconceptoGrupo)
        relConceptos.Add(ConceptoEntity.Relations.ConceptoApunteTipoEntityUsingIdconcepto)

        'Prepara filtro
        ' Empresa 
        prfConceptos.AddWithAnd(New FieldCompareValuePredicate(ConceptoGrupoFields.Idempresa, ComparisonOperator.Equal, iEmpresaID))
        ' The types go into their own sub-expression so the ORs stay grouped. Example: types {1,3}
        ' give Idempresa=e AND (IdapunteTipo=1 OR IdapunteTipo=3) rather than mixing OR with the
        ' outer ANDs.
        prfTipos = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression
        ' A Nothing list throws NullReferenceException here. An empty list simply adds no type
        ' predicates.
        For Each iApunteTipo As Integer In lsApunteTipo
            prfTipos.AddWithOr(New FieldCompareValuePredicate(ConceptoApunteTipoFields.IdapunteTipo, ComparisonOperator.Equal, iApunteTipo))
        Next
        ' The group is only attached when it has at least one type, so an empty list filters by
        ' company and active flag alone.
        If prfTipos.Count > 0 Then
            prfConceptos.AddWithAnd(prfTipos)
        End If

        If bIncluirNoActivas = False Then
            ' Sólo Activas
            prfConceptos.AddWithAnd(New FieldCompareValuePredicate(ConceptoFields.EsActivoConcepto, ComparisonOperator.Equal, True))
        End If

        'Prepara Orden
        sorConceptos = New SortExpression
        sorConceptos.Add(New SortClause(ConceptoFields.NombreConcepto, SortOperator.Ascending))

        'Obtiene los datos
        concepto = New CysaTo.CollectionClasses.ConceptoCollection
        concepto.GetMulti(prfConceptos, 0, sorConceptos, relConceptos)

        Return concepto
    End Function

    ''' <summary>
    ''' Reads the concept typed view for one company and one apunte type, with the enum value
    ''' compared directly to IdapunteTipo. Rows are ordered by group name, not concept name as in
    ''' the collection reads.
    ''' </summary>
    Public Shared Function ObtenerViewConceptos(ByVal iEmpresaID As Integer, ByVal apunteTipo As enDBApunteTipo, ByVal bIncluirNoActivas As Boolean) As CysaTo.TypedViewClasses.ViewConceptoTypedView
        Dim prfVista As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = Nothing
        Dim sorVista As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression = Nothing
        Dim vista As CysaTo.TypedViewClasses.ViewConceptoTypedView = Nothing

        prfVista = Nothing
        sorVista = Nothing

        prfVista = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression
        prfVista.AddWithAnd(New FieldCompareValuePredicate(ViewConceptoFields.Idempresa, ComparisonOperator.Equal, iEmpresaID))
        prfVista.AddWithAnd(New FieldCompareValuePredicate(ViewConceptoFields.IdapunteTipo, ComparisonOperator.Equal, apunteTipo))
        If bIncluirNoActivas = False Then
            prfVista.AddWithAnd(New FieldCompareValuePredicate(ViewConceptoFields.EsActivoConcepto, ComparisonOperator.Equal, True))
        End If

        'Prepara Orden
        sorVista = New SortExpression
        sorVista.Add(New SortClause(ViewConceptoFields.NombreConceptoGrupo, SortOperator.Ascending))

        'Obtiene los datos
        vista = New CysaTo.TypedViewClasses.ViewConceptoTypedView
        vista.Fill(0, sorVista, False, prfVista)

        Return vista
    End Function

    ''' <summary>
    ''' In self-servicing, constructing the entity with a key fetches that row, so the result is
    ''' never Nothing even when the id does not exist.
    ''' </summary>
    Public Shared Function ObtenerConcepto(ByVal iIDConcepto As Integer) As CysaTo.EntityClasses.ConceptoEntity
        Dim concepto As CysaTo.EntityClasses.ConceptoEntity = Nothing

        concepto = New CysaTo.EntityClasses.ConceptoEntity(iIDConcepto)
        Return concepto
    End Function

    ''' <summary>
    ''' Groups of one company ordered by group name. The collection created in the declaration is
    ''' replaced before use.
    ''' </summary>
    Public Shared Function ObtenerConceptosGrupo(ByVal iIDEmpresa As Integer) As CysaTo.CollectionClasses.ConceptoGrupoCollection
        Dim colConceptosGrupo As New CysaTo.CollectionClasses.ConceptoGrupoCollection
        Dim prfColConceptosGrupo As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = Nothing
        Dim sorColConceptosGrupo As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression = Nothing


        prfColConceptosGrupo = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression

        'Prepara filtro
        prfColConceptosGrupo.AddWithAnd(New FieldCompareValuePredicate(ConceptoGrupoFields.Idempresa, ComparisonOperator.Equal, iIDEmpresa))

        'Prepara orden
        sorColConceptosGrupo = New SortExpression
        sorColConceptosGrupo.Add(New SortClause(ConceptoGrupoFields.NombreConceptoGrupo, SortOperator.Ascending))

        'Obtiene los datos
        colConceptosGrupo = New ConceptoGrupoCollection
        colConceptosGrupo.GetMulti(prfColConceptosGrupo, 0, sorColConceptosGrupo)

        Return colConceptosGrupo
    End Function

    ''' <summary>
    ''' Apunte types linked to one concept, ordered by SecuenciaApunteTipo so callers get them in
    ''' their configured sequence.
    ''' </summary>
    Public Shared Function ObtenerViewConceptoApunteTipo(ByVal iConceptoID As Integer) As CysaTo.TypedViewClasses.ViewConceptoApunteTipoTypedView
        Dim prfVista As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = Nothing
        Dim sorVista As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression = Nothing
        Dim vista As CysaTo.TypedViewClasses.ViewConceptoApunteTipoTypedView = Nothing

        prfVista = Nothing
        sorVista = Nothing

        prfVista = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression
        prfVista.AddWithAnd(New FieldCompareValuePredicate(ViewConceptoApunteTipoFields.Idconcepto, ComparisonOperator.Equal, iConceptoID))

        'Prepara Orden
        sorVista = New SortExpression
        sorVista.Add(New SortClause(ViewConceptoApunteTipoFields.SecuenciaApunteTipo, SortOperator.Ascending))

        'Obtiene los datos
        vista = New CysaTo.TypedViewClasses.ViewConceptoApunteTipoTypedView
        vista.Fill(0, sorVista, False, prfVista)

        Return vista
    End Function


    ''' <summary>
    ''' Checks the group name against groups of every company, since no company filter is applied. A
    ''' limit of 1 is enough because only existence matters. Returns True when no group has the
    ''' name.
    ''' </summary>
    Public Shared Function VerificaConceptosGrupoNombreUnico(ByVal strNombre As String) As Boolean
        Dim conceptoGrupo As CysaTo.CollectionClasses.ConceptoGrupoCollection = Nothing
        Dim prfConceptosGrupo As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = Nothing

        prfConceptosGrupo = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression

        'Prepara filtro
        prfConceptosGrupo.Add(New FieldCompareValuePredicate(ConceptoGrupoFields.NombreConceptoGrupo, ComparisonOperator.Equal, strNombre))

        'Obtiene los datos
        conceptoGrupo = New CysaTo.CollectionClasses.ConceptoGrupoCollection
        conceptoGrupo.GetMulti(prfConceptosGrupo, 1)

        Return (conceptoGrupo.Count = 0)
    End Function

    ''' <summary>
    ''' A concept name must be unique within one company and one group. iNombreDueno is the id of
    ''' the concept being edited, so its own row is ignored. Example: saving concept 42 under its
    ''' current name passes 42, row 42 is excluded and the result is True. The default -1 skips that
    ''' exclusion for new concepts.
    ''' </summary>
    Public Shared Function VerificaConceptoNombreUnico(ByVal strNombre As String, ByVal iIDEmpresa As Integer, ByVal iIDConceptoGrupo As Integer, Optional ByVal iNombreDueno As Integer = -1) As Boolean
        Dim concepto As CysaTo.CollectionClasses.ConceptoCollection = Nothing
        Dim relConceptos As SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection = Nothing
        Dim prfConceptos As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = Nothing

        'Prepara relación
        relConceptos = New SD.LLBLGen.Pro.ORMSupportClasses.RelationCollection
        relConceptos.Add(ConceptoEntity.Relations.ConceptoGrupoEntityUsingIdconceptoGrupo)

        'Prepara filtro
        prfConceptos = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression
        prfConceptos.Add(New FieldCompareValuePredicate(ConceptoFields.NombreConcepto, ComparisonOperator.Equal, strNombre))
        prfConceptos.AddWithAnd(New FieldCompareValuePredicate(ConceptoGrupoFields.Idempresa, ComparisonOperator.Equal, iIDEmpresa))
        prfConceptos.AddWithAnd(New FieldCompareValuePredicate(ConceptoFields.IdconceptoGrupo, ComparisonOperator.Equal, iIDConceptoGrupo))

        ' Only ids of 0 or more are excluded, so -1 means "no owner".
        If iNombreDueno >= 0 Then
            prfConceptos.AddWithAnd(New FieldCompareValuePredicate(ConceptoFields.Idconcepto, ComparisonOperator.NotEqual, iNombreDueno))
        End If

        'Obtiene los datos
        concepto = New ConceptoCollection
        ' The group join is needed for the Idempresa predicate. No sort is given because only the
        ' count is read.
        concepto.GetMulti(prfConceptos, 1, Nothing, relConceptos)

        Return (concepto.Count = 0)
    End Function

    ''' <summary>
    ''' Saves a new group in its own transaction.
    ''' </summary>
    Public Shared Sub AgregarConceptoGrupo(ByVal conceptoGrupo As CysaTo.EntityClasses.ConceptoGrupoEntity)
        Dim trans As CysaTo.HelperClasses.Transaction = Nothing

        'Preparar transacción
        trans = New Transaction(IsolationLevel.ReadCommitted, "AgregarConceptoGrupo")

        Try
            ' Enlisting before Save makes the insert run on the transaction's connection, so
            ' Rollback can undo it.
            trans.Add(conceptoGrupo)
            conceptoGrupo.Save()

            'Confirma transacción
            trans.Commit()
        Catch ex As Exception
            trans.Rollback()
            ' The new exception carries ex's message and ex's inner exception, not ex itself, so
            ' callers receive a plain Exception.
            Throw New Exception(ex.Message, ex.InnerException)

        Finally
            trans.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Import variant that saves the group inside the caller's transaction. On failure it only
    ''' rethrows, so the caller must roll back and dispose.
    ''' </summary>
    Public Shared Sub AgregarConceptoGrupoParaImportacion(ByVal conceptoGrupo As CysaTo.EntityClasses.ConceptoGrupoEntity, ByVal trans As CysaTo.HelperClasses.Transaction)
        Try
            trans.Add(conceptoGrupo)
            conceptoGrupo.Save()

        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Sub
    ''' <summary>
    ''' Import variant of AgregarConcepto with the same order: concept first, then its apunte-type
    ''' links. Commit, rollback and disposal are left to the caller.
    ''' </summary>
    Public Shared Sub AgregarConceptoParaImportacion(ByVal concepto As CysaTo.EntityClasses.ConceptoEntity, ByVal trans As CysaTo.HelperClasses.Transaction)
        Try
            trans.Add(concepto)
            concepto.Save()

            trans.Add(concepto.GetMultiConceptoApunteTipo(False))
            concepto.GetMultiConceptoApunteTipo(False).SaveMulti()


        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a concept together with its apunte-type link rows as one unit.
    ''' </summary>
    Public Shared Sub AgregarConcepto(ByVal concepto As CysaTo.EntityClasses.ConceptoEntity)
        Dim trans As CysaTo.HelperClasses.Transaction = Nothing

        'Preparar transacción
        trans = New Transaction(IsolationLevel.ReadCommitted, "AgregarConcepto")

        Try
            trans.Add(concepto)
            ' The concept is saved first so its key exists before the link rows that reference it
            ' are saved.
            concepto.Save()

            ' GetMultiConceptoApunteTipo(False) returns the related collection already held by the
            ' entity, without forcing a refetch. The links the caller added to the concept are
            ' therefore the ones enlisted and saved.
            trans.Add(concepto.GetMultiConceptoApunteTipo(False))
            concepto.GetMultiConceptoApunteTipo(False).SaveMulti()

            'Confirma transacción
            trans.Commit()
        Catch ex As Exception
            trans.Rollback()
            Throw New Exception(ex.Message, ex.InnerException)

        Finally
            trans.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Saves only the concept's own fields. Its apunte-type links and existing apuntes are left
    ''' untouched.
    ''' </summary>
    Public Shared Sub EditarConcepto(ByVal concepto As CysaTo.EntityClasses.ConceptoEntity)
        Dim trans As CysaTo.HelperClasses.Transaction = Nothing

        'Preparar transacción
        trans = New Transaction(IsolationLevel.ReadCommitted, "EditarConcepto")

        Try
            trans.Add(concepto)
            concepto.Save()

            'Confirma transacción
            trans.Commit()
        Catch ex As Exception
            trans.Rollback()
            Throw New Exception(ex.Message, ex.InnerException)

        Finally
            trans.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Full edit: saves the concept and replaces its apunte-type links with lsApunteTipo. It can
    ''' also rename the concept text stored in apuntes, all in one transaction.
    ''' </summary>
    Public Shared Sub EditarConcepto(ByVal concepto As CysaTo.EntityClasses.ConceptoEntity, _
                                     ByVal lsApunteTipo As List(Of Integer), _
                                     ByVal bSobreEscribirApunteConcepto As Boolean, _
                                     ByVal strConceptoNombreOriginal As String)

        Dim trans As CysaTo.HelperClasses.Transaction = Nothing

        'Preparar transacción
        trans = New Transaction(IsolationLevel.ReadCommitted, "EditarConcepto")

        Dim iApunteTipo As Integer

        Try
            trans.Add(concepto)
            concepto.Save()

            trans.Add(concepto.GetMultiConceptoApunteTipo(False))
            ' Existing links are deleted rather than diffed. Example: stored {1,2} and
            ' lsApunteTipo {2,3} delete both rows, then insert 2 and 3.
            concepto.GetMultiConceptoApunteTipo(False).DeleteMulti()


            For Each iApunteTipo In lsApunteTipo
                ' AddNew creates each link inside the concept's related collection, so SaveMulti
                ' below persists it for this concept.
                concepto.GetMultiConceptoApunteTipo(False).AddNew.IdapunteTipo = iApunteTipo
            Next

            concepto.GetMultiConceptoApunteTipo(False).SaveMulti()

            ' The new text is "Group: Concept", built after Save so it reflects the edited name,
            ' e.g. "Ventas: Alquiler". ConceptoGrupo must be reachable from the entity for this to
            ' work. Passing trans keeps the rename inside the same commit or rollback.
            If bSobreEscribirApunteConcepto Then
                'Debe Renombrar el nombre de concepto en la tabla apuntes
                StoredProcedureCallerClasses.ActionProcedures.SpCambiarConceptoNombre(strConceptoNombreOriginal, concepto.ConceptoGrupo.NombreConceptoGrupo + ": " + concepto.NombreConcepto, trans)
            End If
            'Confirma transacción
            trans.Commit()
        Catch ex As Exception
            trans.Rollback()
            Throw New Exception(ex.Message, ex.InnerException)

        Finally
            trans.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Deletion is done entirely by SpEliminarConcepto using only the concept id. The entity object
    ''' is not deleted through the ORM, so any related cleanup is whatever the procedure does.
    ''' </summary>
    Public Shared Sub EliminarConcepto(ByVal concepto As CysaTo.EntityClasses.ConceptoEntity)
        Dim trans As CysaTo.HelperClasses.Transaction = Nothing

        'Preparar transacción
        trans = New Transaction(IsolationLevel.ReadCommitted, "EliminarConcepto")

        Try
            CysaTo.StoredProcedureCallerClasses.ActionProcedures.SpEliminarConcepto(concepto.Idconcepto, trans)

            'Confirma transacción
            trans.Commit()
        Catch ex As Exception
            trans.Rollback()
            Throw New Exception(ex.Message, ex.InnerException)

        Finally
            trans.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Counts for a concept are returned through the ByRef parameters. The procedure takes the plan
    ''' count before the apunte count, the reverse of this method's parameter order.
    ''' </summary>
    Public Shared Sub CalcularNroApuntesYplanPorConcepto(ByVal iIDEmpresa As Integer, ByVal apunteTipo As enDBApunteTipo, ByVal strConcepto As String, ByRef iNroApuntes As Integer, ByRef iNroPlans As Integer)
        CysaTo.StoredProcedureCallerClasses.ActionProcedures.SpCalcularNroApuntesYplanPorConcepto(iIDEmpresa, CInt(apunteTipo), strConcepto, iNroPlans, iNroApuntes)
    End Sub
    ''' <summary>
    ''' Overload without an apunte type; it passes -1 to the procedure in place of a type id.
    ''' </summary>
    Public Shared Sub CalcularNroApuntesYplanPorConcepto(ByVal iIDEmpresa As Integer, ByVal strConcepto As String, ByRef iNroApuntes As Integer, ByRef iNroPlans As Integer)
        CysaTo.StoredProcedureCallerClasses.ActionProcedures.SpCalcularNroApuntesYplanPorConcepto(iIDEmpresa, -1, strConcepto, iNroPlans, iNroApuntes)
    End Sub
#End Region
End Class
