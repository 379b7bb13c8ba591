' Provides shared data-access helpers for Entidad records, built on the LLBLGen Pro generated
' CysaTo classes and on stored procedures. Read methods build AND-joined predicate expressions,
' sort by SecuenciaEntidad and load collections, or they hand their parameters to a stored
' procedure and return its output values. Write methods follow one transaction pattern: a method
' creates, commits, rolls back and disposes its own Transaction only when the caller passed none.
' Inside that transaction, adding, editing and deleting each end with a call to
' SpLlevarEntidadPrimariaYsecuencia. Active entities take sequence numbers from
' ObtenerSiguienteSecuencia, and EditarEntidad sets an inactive entity's sequence to -1.
Imports CysaTo

''' <summary>
''' Holds only Shared members and no state, so each call builds its own predicates, collections and,
''' where needed, its own transaction.
''' </summary>
Public Class SoporteEntidades

#Region "Class Member Declarations"

    ''' <summary>
    ''' Read-only row object that both ObtenerEntidadesPorFecha overloads build from one
    ''' stored-procedure result row. Only the constructor sets its values, so an instance cannot
    ''' change after it is created.
    ''' </summary>
    Public Class EntidadPorFecha

#Region "Private Members"
        ''' <summary>
        ''' These initial values never survive, because the only constructor assigns every field.
        ''' </summary>
        Private _iIDEntidad As Integer = -1
        Private _iIDEntidadTipo As Integer = -1
        Private _iSecuenciaEntidad As Integer = -1
        Private _strNombreEntidad As String = String.Empty
        Private _dRemanenteEntidad As Double = 0.0
        Private _bEsActivo As Boolean = False

        ''' <summary>
        ''' Parameters map one to one onto the fields and are passed by position. Reordering them
        ''' would silently swap values of the same type, such as the three Integers.
        ''' </summary>
        Public Sub New(ByVal iIDEntidad As Integer, _
                    ByVal iIDEntidadTipo As Integer, _
                    ByVal iSecuenciaEntidad As Integer, _
                    ByVal strNombreEntidad As String, _
                    ByVal dRemanenteEntidad As Double, _
                    ByVal bEsActivo As Boolean)

            _iIDEntidad = iIDEntidad
            _iIDEntidadTipo = iIDEntidadTipo
            _iSecuenciaEntidad = iSecuenciaEntidad
            _strNombreEntidad = strNombreEntidad
            _dRemanenteEntidad = dRemanenteEntidad
            _bEsActivo = bEsActivo

        End Sub

#End Region

#Region "Public Properties"
        Public ReadOnly Property IDEntidad() As Integer
            Get
                Return _iIDEntidad
            End Get
        End Property

        Public ReadOnly Property IDEntidadTipo() As Integer
            Get
                Return _iIDEntidadTipo
            End Get
        End Property

        Public ReadOnly Property SecuenciaEntidad() As Integer
            Get
                Return _iSecuenciaEntidad
            End Get
        End Property

        Public ReadOnly Property NombreEntidad() As String
            Get
                Return _strNombreEntidad
            End Get
        End Property

        Public ReadOnly Property RemanenteEntidad() As Double
            Get
                Return _dRemanenteEntidad
            End Get
        End Property

        Public ReadOnly Property EsActivo() As Boolean
            Get
                Return _bEsActivo
            End Get
        End Property

#End Region

    End Class

#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Returns the entities of one type as a collection. An iEmpresaID of 0 or below drops the
    ''' company filter, so rows from every company match. With bIncluirNoActivas False, only rows
    ''' whose EsActivoEntidad is True are kept.
    ''' </summary>
    Public Shared Function ObtenerEntidades(ByVal iEmpresaID As Integer, _
                                            ByVal entidadTipo As enDBEntidadTipo, _
                                            ByVal bIncluirNoActivas As Boolean, _
                                            Optional ByVal bPresentarActivoPrimer As Boolean = False) As CysaTo.CollectionClasses.EntidadCollection

        Dim collEntidad As CysaTo.CollectionClasses.EntidadCollection = Nothing
        Dim predicate As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = Nothing
        Dim sort As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression = Nothing

        'Filtramos por la Empresa
        predicate = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()

        ' Only a positive company id restricts the query. Zero or a negative id means no company
        ' filter.
        If (iEmpresaID > 0) Then
            predicate.AddWithAnd(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(CysaTo.HelperClasses.EntidadFields.Idempresa, SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, iEmpresaID))
        End If

        predicate.AddWithAnd(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(CysaTo.HelperClasses.EntidadFields.IdentidadTipo, SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, entidadTipo))

        If bIncluirNoActivas = False Then
            predicate.AddWithAnd(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(CysaTo.HelperClasses.EntidadFields.EsActivoEntidad, SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, True))
        End If

        'Incidencia 4068 Añadimos un primer campo de ordenación EsActivoEntidad de modo que ponga los no activos abajo del todo
        sort = New SD.LLBLGen.Pro.ORMSupportClasses.SortExpression()
        ' Inactive entities carry sequence -1 (see EditarEntidad), so sorting by sequence alone
        ' would put them first. Sorting EsActivoEntidad descending first moves active rows to the
        ' top. For example, active 1, 2 and inactive -1 come back as 1, 2, -1 instead of -1, 1, 2.
        If bPresentarActivoPrimer = True Then
            sort.Add(New SD.LLBLGen.Pro.ORMSupportClasses.SortClause(CysaTo.HelperClasses.EntidadFields.EsActivoEntidad, _
                    SD.LLBLGen.Pro.ORMSupportClasses.SortOperator.Descending))
        End If
        sort.Add(New SD.LLBLGen.Pro.ORMSupportClasses.SortClause(CysaTo.HelperClasses.EntidadFields.SecuenciaEntidad, _
                SD.LLBLGen.Pro.ORMSupportClasses.SortOperator.Ascending))

        collEntidad = New CysaTo.CollectionClasses.EntidadCollection()
        ' A maximum of 0 items means no row limit in LLBLGen GetMulti, so every matching row is
        ' loaded.
        collEntidad.GetMulti(predicate, 0, sort)

        Return collEntidad
    End Function

    ''' <summary>
    ''' Works like ObtenerEntidades and can also restrict the result to the entity ids in lsEntidad.
    ''' Passing Nothing for the list skips that restriction.
    ''' </summary>
    Public Shared Function ObtenerEntidadesParaReporte(ByVal iEmpresaID As Integer, _
                                           ByVal entidadTipo As enDBEntidadTipo, _
                                           ByVal lsEntidad As List(Of Integer), _
                                           ByVal bIncluirNoActivas As Boolean, _
                                           Optional ByVal bPresentarActivoPrimer As Boolean = False) As CysaTo.CollectionClasses.EntidadCollection

        Dim iIDEntidad As Integer = -1

        Dim collEntidad As CysaTo.CollectionClasses.EntidadCollection = Nothing
        Dim predicate As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = Nothing
        Dim predicateEntidades As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = Nothing
        Dim sort As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression = Nothing

        'Filtramos por la Empresa
        predicate = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()

        If (iEmpresaID > 0) Then
            predicate.AddWithAnd(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(CysaTo.HelperClasses.EntidadFields.Idempresa, SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, iEmpresaID))
        End If

        predicate.AddWithAnd(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(CysaTo.HelperClasses.EntidadFields.IdentidadTipo, SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, entidadTipo))

        If Not lsEntidad Is Nothing Then

            predicateEntidades = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
            ' The first id goes in with Add and the rest with AddWithOr, which builds one OR
            ' group. For {5, 8} the final filter reads: company AND type AND (Identidad = 5 OR
            ' Identidad = 8), plus the active filter when requested.
            For Each iIDEntidad In lsEntidad
                If predicateEntidades.Count = 0 Then
                    predicateEntidades.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(CysaTo.HelperClasses.EntidadFields.Identidad, SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, iIDEntidad))
                Else
                    predicateEntidades.AddWithOr(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(CysaTo.HelperClasses.EntidadFields.Identidad, SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, iIDEntidad))
                End If
            Next
            ' The ids are added as one nested expression so the OR stays inside its group and
            ' cannot widen the company and type filters.
            predicate.AddWithAnd(predicateEntidades)
        End If

        If bIncluirNoActivas = False Then
            predicate.AddWithAnd(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(CysaTo.HelperClasses.EntidadFields.EsActivoEntidad, SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, True))
        End If

        'Incidencia 4068 Añadimos un primer campo de ordenación EsActivoEntidad de modo que ponga los no activos abajo del todo
        sort = New SD.LLBLGen.Pro.ORMSupportClasses.SortExpression()
        If bPresentarActivoPrimer = True Then
            sort.Add(New SD.LLBLGen.Pro.ORMSupportClasses.SortClause(CysaTo.HelperClasses.EntidadFields.EsActivoEntidad, _
                    SD.LLBLGen.Pro.ORMSupportClasses.SortOperator.Descending))
        End If
        sort.Add(New SD.LLBLGen.Pro.ORMSupportClasses.SortClause(CysaTo.HelperClasses.EntidadFields.SecuenciaEntidad, _
                SD.LLBLGen.Pro.ORMSupportClasses.SortOperator.Ascending))

        collEntidad = New CysaTo.CollectionClasses.EntidadCollection()
        collEntidad.GetMulti(predicate, 0, sort)

        Return collEntidad
    End Function

    ''' <summary>
    ''' Builds the entity through the generated constructor that takes the primary key. No predicate
    ''' or collection is involved.
    ''' </summary>
    Public Shared Function ObtenerEntidad(ByVal iIDEntidad As Integer) As CysaTo.EntityClasses.EntidadEntity

        Dim entidad As CysaTo.EntityClasses.EntidadEntity = Nothing

        entidad = New CysaTo.EntityClasses.EntidadEntity(iIDEntidad)

        Return entidad
    End Function

    Public Shared Function ObtenerNroApuntesPorEntidad(ByVal iIDEntidad As Integer) As Integer
        ' iValue starts at -1 and is passed by reference to the stored procedure, which supplies
        ' the count through that output argument.
        Dim iValue As Integer = -1

        CysaTo.StoredProcedureCallerClasses.ActionProcedures.SpObtenerNroApuntesPorEntidad(iIDEntidad, iValue)
        Return iValue
    End Function

    Public Shared Function ObtenerEntidadSaldoPorFecha(ByVal iIDEntidad As Integer, ByVal dtFecha As Date) As Double
        ' dValue starts at -1 and receives the balance at dtFecha from the procedure's output
        ' argument.
        Dim dValue As Double = -1

        CysaTo.StoredProcedureCallerClasses.ActionProcedures.SpObtenerEntidadSaldoPorFecha(iIDEntidad, dtFecha, dValue)
        Return dValue
    End Function

    ''' <summary>
    ''' Returns True when no entity in the company has exactly this name, whatever its type. A
    ''' non-negative iNombreDueno excludes that entity id, so an entity being edited is not flagged
    ''' against its own name. The default of -1 skips the exclusion. For example, with iNombreDueno
    ''' 12 and entity 12 already named that way, only other entities count.
    ''' </summary>
    Public Shared Function VerificaEntidadNombreUnico(ByVal iActualEmpresaSeleccionadaID As Integer, ByVal strNombre As String, Optional ByVal iNombreDueno As Integer = -1) As Boolean
        Dim collEntidad As CysaTo.CollectionClasses.EntidadCollection = Nothing
        Dim predicate As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = Nothing

        predicate = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
        predicate.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(CysaTo.HelperClasses.EntidadFields.NombreEntidad, SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, strNombre))
        predicate.AddWithAnd(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(CysaTo.HelperClasses.EntidadFields.Idempresa, _
                                                                                              SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, _
                                                                                              iActualEmpresaSeleccionadaID))

        If (iNombreDueno >= 0) Then
            predicate.AddWithAnd(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(CysaTo.HelperClasses.EntidadFields.Identidad, _
                                                                                               SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.NotEqual, _
                                                                                               iNombreDueno))
        End If

        collEntidad = New CysaTo.CollectionClasses.EntidadCollection()
        ' Only whether any row exists matters, so at most one row is read.
        collEntidad.GetMulti(predicate, 1)

        Return (collEntidad.Count = 0)
    End Function

    ''' <summary>
    ''' Checks the opposite case from VerificaEntidadNombreUnico and also requires the type to
    ''' match. It returns True when at least one entity in the company has this name and type, and
    ''' it has no exclusion for the entity being edited.
    ''' </summary>
    Public Shared Function VerificaEntidadExiste(ByVal iActualEmpresaSeleccionadaID As Integer, ByVal strNombre As String, ByVal iTipoEntidad As Integer) As Boolean
        Dim collEntidad As CysaTo.CollectionClasses.EntidadCollection = Nothing
        Dim predicate As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = Nothing

        predicate = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
        predicate.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(CysaTo.HelperClasses.EntidadFields.NombreEntidad, SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, strNombre))
        predicate.AddWithAnd(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(CysaTo.HelperClasses.EntidadFields.Idempresa, _
                                                                                              SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, _
                                                                                              iActualEmpresaSeleccionadaID))
        predicate.AddWithAnd(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(CysaTo.HelperClasses.EntidadFields.IdentidadTipo, _
                                                                                              SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, _
                                                                                              iTipoEntidad))

        collEntidad = New CysaTo.CollectionClasses.EntidadCollection()
        collEntidad.GetMulti(predicate, 1)

        Return (collEntidad.Count > 0)
    End Function

    ''' <summary>
    ''' When trans is Nothing, this method owns a ReadCommitted transaction and commits, rolls back
    ''' and disposes it. When a caller passes trans, the caller must commit or roll back, so several
    ''' operations can be grouped.
    ''' </summary>
    Public Shared Sub AgregarEntidad(ByVal iEmpresaID As Integer, ByVal entidad As CysaTo.EntityClasses.EntidadEntity, _
                                    Optional ByVal trans As CysaTo.HelperClasses.Transaction = Nothing)

        Dim bHaceTransaccion As Boolean = False

        If trans Is Nothing Then
            trans = New CysaTo.HelperClasses.Transaction(System.Data.IsolationLevel.ReadCommitted, "AgregarEntidad")
            bHaceTransaccion = True
        Else
            bHaceTransaccion = False
        End If

        Try
            ' The company id is assigned here, overriding whatever the entity held. The saved row
            ' and the later procedure call then use the same company.
            entidad.Idempresa = iEmpresaID

            ' Adding the entity to the transaction before Save makes the insert part of trans, so
            ' a rollback also undoes it.
            trans.Add(entidad)
            entidad.Save()

            'Para entidad de banco y caja, se debe añadir todas las reglas 
            'de conciliación de movimiento basado en nombre de la entidad (UsuarioCamposEntidad)
            Select Case entidad.IdentidadTipo
                ' Only bank and cash entities have dependent UsuarioCamposEntidad collections.
                ' These are fetched without forcing a refetch (False), enlisted in the same
                ' transaction and saved. Other types skip this step.
                Case enDBEntidadTipo.Banco
                    trans.Add(entidad.GetMultiUsuarioCamposEntidadBancoMasterEntidad(False))
                    entidad.GetMultiUsuarioCamposEntidadBancoMasterEntidad(False).SaveMulti()
                Case enDBEntidadTipo.Caja
                    trans.Add(entidad.GetMultiUsuarioCamposEntidadCajaMasterEntidad(False))
                    entidad.GetMultiUsuarioCamposEntidadCajaMasterEntidad(False).SaveMulti()
            End Select

            ' Passes -1 and False where EditarEntidad passes the entity's id and its
            ' EsPrimariaEntidad flag. The procedure runs inside the same transaction, so it is
            ' undone together with the insert.
            CysaTo.StoredProcedureCallerClasses.ActionProcedures.SpLlevarEntidadPrimariaYsecuencia(iEmpresaID, -1, False, trans)

            ' A transaction supplied by the caller is not committed here. That commit belongs to
            ' the caller.
            If (bHaceTransaccion = True) Then
                trans.Commit()
            End If

        Catch ex As Exception
            ' Only a transaction this method created is rolled back. A caller's transaction is
            ' left for the caller to handle.
            If (bHaceTransaccion = True) Then
                trans.Rollback()
            End If

            ' Callers receive a plain Exception with the original message and the caught
            ' exception's InnerException. Exception-type checks by callers therefore see only
            ' Exception.
            Throw New Exception(ex.Message, ex.InnerException)

        Finally
            ' Disposal, like commit and rollback, applies only to a transaction this method
            ' created.
            If (bHaceTransaccion = True) Then
                trans.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Agrega una entidad en modo transacción debido a Importación de datos histórico
    ''' </summary>
    ''' <param name="entidad"></param>
    ''' <remarks></remarks>
    Public Shared Sub AgregarEntidadParaImportacion(ByVal entidad As CysaTo.EntityClasses.EntidadEntity, _
                                   ByVal trans As CysaTo.HelperClasses.Transaction)

        ' Requires a caller-owned transaction and never commits, rolls back or disposes it. Unlike
        ' AgregarEntidad, it does not assign the company. The entity must already carry its
        ' Idempresa, which the procedure call below relies on.
        Try

            trans.Add(entidad)
            entidad.Save()

            'Para entidad de banco y caja, se debe añadir todas las reglas 
            'de conciliación de movimiento basado en nombre de la entidad (UsuarioCamposEntidad)
            Select Case entidad.IdentidadTipo
                Case enDBEntidadTipo.Banco
                    trans.Add(entidad.GetMultiUsuarioCamposEntidadBancoMasterEntidad(False))
                    entidad.GetMultiUsuarioCamposEntidadBancoMasterEntidad(False).SaveMulti()
                Case enDBEntidadTipo.Caja
                    trans.Add(entidad.GetMultiUsuarioCamposEntidadCajaMasterEntidad(False))
                    entidad.GetMultiUsuarioCamposEntidadCajaMasterEntidad(False).SaveMulti()
            End Select

            ' Uses the company already stored on the entity, since this method receives no company
            ' id.
            CysaTo.StoredProcedureCallerClasses.ActionProcedures.SpLlevarEntidadPrimariaYsecuencia(entidad.Idempresa, -1, False, trans)

        Catch ex As Exception
            ' No rollback happens here. The importing caller must roll back its transaction after
            ' this exception.
            Throw New Exception(ex.Message, ex.InnerException)
        End Try

    End Sub

    ''' <summary>
    ''' Set bActualizarUsuarioCampos to False to save only the entity and skip re-saving the bank or
    ''' cash UsuarioCamposEntidad rules. The transaction ownership follows the same rules as
    ''' AgregarEntidad.
    ''' </summary>
    Public Shared Sub EditarEntidad(ByVal entidad As CysaTo.EntityClasses.EntidadEntity, _
                                   Optional ByVal bActualizarUsuarioCampos As Boolean = True, _
                                   Optional ByVal trans As CysaTo.HelperClasses.Transaction = Nothing)

        Dim bHaceTransaccion As Boolean = False

        If trans Is Nothing Then
            trans = New CysaTo.HelperClasses.Transaction(System.Data.IsolationLevel.ReadCommitted, "EditarEntidad")
            bHaceTransaccion = True
        Else
            bHaceTransaccion = False
        End If

        Try

            ' Keeps the sequence invariant before saving: active entities get a positive place and
            ' inactive ones get -1. If active sequences 1 to 4 exist, a reactivated entity at -1
            ' gets 5. An entity made inactive at 3 becomes -1. A sequence of 0 matches neither
            ' branch and stays as it is.
            If (entidad.EsActivoEntidad And (entidad.SecuenciaEntidad = -1)) Then

                'Se trata una entidad activa junto con reactivada, entonces se debe llevar al final de secuencia.
                entidad.SecuenciaEntidad = SoporteEntidades.ObtenerSiguienteSecuencia(entidad.Idempresa, entidad.IdentidadTipo)

            ElseIf Not entidad.EsActivoEntidad And (entidad.SecuenciaEntidad > 0) Then

                'Se trata una entidad de activa a inactiva, entonces se coloca su secuencia a "-1".
                entidad.SecuenciaEntidad = -1

            End If

            ' Enlisting before Save puts the update inside trans, so a later failure in the rules
            ' or the procedure rolls it back.
            trans.Add(entidad)
            entidad.Save()

            If bActualizarUsuarioCampos = True Then

                'Para entidad de banco y caja, se debe actualizar todas las reglas 
                'de conciliación de movimiento basado en nombre de la entidad (UsuarioCamposEntidad)
                Select Case entidad.IdentidadTipo
                    Case enDBEntidadTipo.Banco
                        trans.Add(entidad.GetMultiUsuarioCamposEntidadBancoMasterEntidad(False))
                        entidad.GetMultiUsuarioCamposEntidadBancoMasterEntidad(False).SaveMulti()
                    Case enDBEntidadTipo.Caja
                        trans.Add(entidad.GetMultiUsuarioCamposEntidadCajaMasterEntidad(False))
                        entidad.GetMultiUsuarioCamposEntidadCajaMasterEntidad(False).SaveMulti()
                End Select
            End If

            ' Unlike the add and delete paths, this passes the edited entity's id and its
            ' EsPrimariaEntidad flag to the procedure.
            CysaTo.StoredProcedureCallerClasses.ActionProcedures.SpLlevarEntidadPrimariaYsecuencia(entidad.Idempresa, _
                                                                                                              entidad.Identidad, _
                                                                                                              entidad.EsPrimariaEntidad, _
                                                                                                              trans)

            If (bHaceTransaccion = True) Then
                trans.Commit()
            End If

        Catch ex As Exception
            If (bHaceTransaccion = True) Then
                trans.Rollback()
            End If

            Throw New Exception(ex.Message, ex.InnerException)
        Finally
            If (bHaceTransaccion = True) Then
                trans.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Always creates and owns its own transaction and accepts none from callers. Deletion goes
    ''' through the SpEliminarEntidad procedure, not through the entity object.
    ''' </summary>
    Public Shared Sub EliminarEntidad(ByVal entidad As CysaTo.EntityClasses.EntidadEntity)
        Dim iEmpresaID As Integer = -1
        Dim trans As CysaTo.HelperClasses.Transaction = Nothing

        trans = New CysaTo.HelperClasses.Transaction(System.Data.IsolationLevel.ReadCommitted, "EliminarEntidad")
        Try

            ' The company id is read from the in-memory entity before the delete procedure runs,
            ' so the follow-up procedure call has it.
            iEmpresaID = entidad.Idempresa

            ' llamada al procedimiento almacenado que elimina las entidades
            CysaTo.StoredProcedureCallerClasses.ActionProcedures.SpEliminarEntidad(entidad.Identidad, trans)
            ' Runs in the same transaction as the delete, so both commit together or both roll
            ' back.
            CysaTo.StoredProcedureCallerClasses.ActionProcedures.SpLlevarEntidadPrimariaYsecuencia(iEmpresaID, -1, False, trans)

            trans.Commit()

        Catch ex As Exception

            trans.Rollback()
            Throw New Exception(ex.Message, ex.InnerException)

        Finally
            trans.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Returns one more than the highest sequence among active entities of this company and type,
    ''' or 1 when there are none. With active sequences 2 and 7 the result is 8; gaps such as 3 to 6
    ''' are not reused. Inactive rows are excluded, so their -1 never affects the result.
    ''' </summary>
    Public Shared Function ObtenerSiguienteSecuencia(ByVal iEmpresaID As Integer, ByVal entidadTipo As enDBEntidadTipo) As Integer
        Dim iEntidadSecuenciaNewValue As Integer = -1
        Dim collEntidad As CysaTo.CollectionClasses.EntidadCollection = Nothing
        Dim predicate As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = Nothing
        Dim sort As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression = Nothing

        predicate = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
        predicate.AddWithAnd(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(CysaTo.HelperClasses.EntidadFields.Idempresa, SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, iEmpresaID))
        predicate.AddWithAnd(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(CysaTo.HelperClasses.EntidadFields.IdentidadTipo, SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, entidadTipo))
        predicate.AddWithAnd(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(CysaTo.HelperClasses.EntidadFields.EsActivoEntidad, SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, True))

        sort = New SD.LLBLGen.Pro.ORMSupportClasses.SortExpression()
        sort.Add(New SD.LLBLGen.Pro.ORMSupportClasses.SortClause(CysaTo.HelperClasses.EntidadFields.SecuenciaEntidad, SD.LLBLGen.Pro.ORMSupportClasses.SortOperator.Descending))

        collEntidad = New CysaTo.CollectionClasses.EntidadCollection()
        ' A descending sort with a one-row limit reads only the current maximum instead of loading
        ' every entity.
        collEntidad.GetMulti(predicate, 1, sort)

        If collEntidad.Count = 1 Then

            'Hay entidades activas
            iEntidadSecuenciaNewValue = collEntidad(0).SecuenciaEntidad + 1

        Else

            'No hay activas
            iEntidadSecuenciaNewValue = 1
        End If

        Return iEntidadSecuenciaNewValue
    End Function

    ''' <summary>
    ''' Returns the earliest Apunte by FechaApunte whose destination entity is iEntidadID, or
    ''' Nothing when there is none. Only IdentidadDestino is compared. When several apuntes share
    ''' the earliest date, the sort does not decide which one is returned.
    ''' </summary>
    Public Shared Function ObtenerPrimerApunteParaEntidad(ByVal iEntidadID As Integer) As CysaTo.EntityClasses.ApunteEntity
        Dim collApunte As CysaTo.CollectionClasses.ApunteCollection = Nothing
        Dim predicate As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = Nothing
        Dim sort As SD.LLBLGen.Pro.ORMSupportClasses.ISortExpression = Nothing

        predicate = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()
        predicate.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(CysaTo.HelperClasses.ApunteFields.IdentidadDestino, SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, iEntidadID))

        sort = New SD.LLBLGen.Pro.ORMSupportClasses.SortExpression()
        sort.Add(New SD.LLBLGen.Pro.ORMSupportClasses.SortClause(CysaTo.HelperClasses.ApunteFields.FechaApunte, SD.LLBLGen.Pro.ORMSupportClasses.SortOperator.Ascending))

        collApunte = New CysaTo.CollectionClasses.ApunteCollection()
        ' Ascending date with a limit of one row yields the earliest apunte.
        collApunte.GetMulti(predicate, 1, sort)

        If (collApunte.Count = 1) Then
            Return collApunte(0)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Returns the count that the stored procedure writes into iCantidad for this company and type.
    ''' bIncluirInactivo is passed through for the procedure to apply.
    ''' </summary>
    Public Shared Function ObtenerEntidadContarParaEntidadTipo(ByVal iEmpresaID As Integer, ByVal entidadTipo As enDBEntidadTipo, ByVal bIncluirInactivo As Boolean) As Integer
        Dim iCantidad As Integer = -1

        Try
            CysaTo.StoredProcedureCallerClasses.ActionProcedures.SpObtenerEntidadContarParaEntidadTipo(iEmpresaID, entidadTipo, bIncluirInactivo, iCantidad)

        Catch ex As Exception
            iCantidad = 0
            Throw New Exception(ex.Message, ex.InnerException)
        End Try

        Return iCantidad
    End Function

    ''' <summary>
    ''' Devuelve los apuntes y valores de una entidad por un rango de fechas 
    ''' y parametros pasados por reportes
    ''' </summary>
    ''' <param name="iIDEntidad">Identificador de la Entidad</param>
    ''' <param name="dtFechaInicial">Fecha de apuntes desde</param>
    ''' <param name="dtFechaUltimo">Fecha de apuntes Hasta</param>
    ''' <param name="dCobros">Valor por referencia a devolver para cobros anteriores a fecha desde</param>
    ''' <param name="dPagos">Valor por referencia a devolver para pagos anteriores a fecha Desde</param>
    ''' <param name="dTransferencias">Valor por referencia a devolver para transferencias anteriores a fecha Desde</param>
    ''' <param name="dAjustes">Valor por referencia a devolver para importes de ajustes a fechas anteriores a fecha Desde</param>
    ''' <param name="dTotal">Valor por referencia a devolver para importes Totales anteriores a fecha Desde</param>
    ''' <param name="dRemanente">Valor por referencia a devolver para el importe Remanente del resultado anterior</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ObtenerEntidadValoresPorPeriodoPorReporte(ByVal iIDEntidad As Integer, _
                                                                    ByVal dtFechaInicial As Date, _
                                                                    ByVal dtFechaUltimo As Date, _
                                                                    ByVal lsClienteId As List(Of Integer), _
                                                                    ByVal lsProveedorId As List(Of Integer), _
                                                                    ByRef dCobros As Double, _
                                                                    ByRef dPagos As Double, _
                                                                    ByRef dTransferencias As Double, _
                                                                    ByRef dAjustes As Double, _
                                                                    ByRef dTotal As Double, _
                                                                    ByRef dRemanente As Double) As Integer

        ' The totals come back through the ByRef parameters. The returned integer stays at -1 on
        ' success, and failures raise an exception rather than returning a value.
        Dim iResult As Integer = -1
        Dim strClientes As String = String.Empty
        Dim strProveedores As String = String.Empty
        Dim bCeroClienteParam, bCeroProveedorParam As Boolean
        bCeroClienteParam = False
        bCeroProveedorParam = False

        ' Joins the client ids into a comma-separated string, turning -99 into the
        ' bCeroClienteParam flag instead of an id. For example, {3, -99, 7} gives "3,7" with the
        ' flag True. A list of Nothing leaves the string empty and the flag False.
        If Not lsClienteId Is Nothing Then
            Dim iClienteId As Integer
            For Each iClienteId In lsClienteId
                If iClienteId = -99 Then
                    'Valor comodin que representa a los clientes con IdCliente=0
                    bCeroClienteParam = True
                ElseIf strClientes.Length = 0 Then
                    strClientes &= iClienteId.ToString
                Else
                    strClientes &= "," & iClienteId.ToString
                End If
            Next
            ' When a list was given but held no concrete ids, such as an empty list or {-99}, the
            ' string becomes "-999" instead of staying empty. This lets the procedure tell that
            ' case apart from a list of Nothing.
            If strClientes.Length = 0 Then
                strClientes = "-999"
            End If
        End If


        ' Supplier ids follow the same rules as the client ids: -99 sets bCeroProveedorParam, and
        ' a list with no concrete ids becomes "-999".
        If Not lsProveedorId Is Nothing Then
            Dim iProveedorId As Integer
            For Each iProveedorId In lsProveedorId
                If iProveedorId = -99 Then
                    'Valor comodin que representa a los proveedores con IdProveedor=0
                    bCeroProveedorParam = True
                ElseIf strProveedores.Length = 0 Then
                    strProveedores &= iProveedorId.ToString
                Else
                    strProveedores &= "," & iProveedorId.ToString
                End If
            Next
            If strProveedores.Length = 0 Then
                strProveedores = "-999"
            End If
        End If

        Try
            ' The procedure fills dCobros, dPagos, dTransferencias, dAjustes, dTotal and
            ' dRemanente in place through the ByRef arguments.
            Call CysaTo.StoredProcedureCallerClasses.ActionProcedures.SpObtenerEntidadValoresPorPeriodo(iIDEntidad, dtFechaInicial, dtFechaUltimo, _
                                                                                                                    strClientes, bCeroClienteParam, strProveedores, bCeroProveedorParam, _
                                                                                                                    dCobros, dPagos, dTransferencias, dAjustes, dTotal, dRemanente)
        Catch ex As Exception
            iResult = 0
            Throw New Exception(ex.Message, ex.InnerException)
        End Try

        Return iResult
    End Function

    ''' <summary>
    ''' This overload passes -1 as the type argument to the procedure, while the other overload
    ''' passes a specific entidadTipo.
    ''' </summary>
    Public Shared Function ObtenerEntidadesPorFecha(ByVal iIDEmpresa As Integer, _
                                                    ByVal dtFechaAlDia As System.DateTime, _
                                                    ByVal bIncluirEntidadesInactivo As Boolean) As List(Of SoporteEntidades.EntidadPorFecha)
        Dim dtResult As DataTable = Nothing
        Dim lsEntidades As List(Of SoporteEntidades.EntidadPorFecha) = Nothing

        Try
            dtResult = CysaTo.StoredProcedureCallerClasses.RetrievalProcedures.SpObtenerEntidadesPorFecha(iIDEmpresa, -1, dtFechaAlDia, bIncluirEntidadesInactivo)

            lsEntidades = New List(Of SoporteEntidades.EntidadPorFecha)

            ' Each row must contain these six column names. CType fails on a missing column or a
            ' DBNull value, which aborts the whole list through the catch below.
            For Each row As DataRow In dtResult.Rows
                lsEntidades.Add(New SoporteEntidades.EntidadPorFecha(CType(row.Item("IDEntidad"), Integer), _
                                                                      CType(row.Item("IDEntidadTipo"), Integer), _
                                                                      CType(row.Item("SecuenciaEntidad"), Integer), _
                                                                      CType(row.Item("NombreEntidad"), String), _
                                                                      CType(row.Item("RemanenteEntidad"), Double), _
                                                                      CType(row.Item("EsActivo"), Boolean)))
            Next

        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try

        ' On normal return the list is never Nothing, though it may be empty. Any failure surfaces
        ' as an exception instead.
        Return lsEntidades
    End Function

    Public Shared Function ObtenerEntidadesPorFecha(ByVal iIDEmpresa As Integer, _
                                                    ByVal entidadTipo As enDBEntidadTipo, _
                                                    ByVal dtFechaAlDia As System.DateTime, _
                                                    ByVal bIncluirEntidadesInactivo As Boolean) As List(Of SoporteEntidades.EntidadPorFecha)
        Dim dtResult As DataTable = Nothing
        Dim lsEntidades As List(Of SoporteEntidades.EntidadPorFecha) = Nothing

        Try
            ' Passes the requested entidadTipo to the same procedure. The row mapping below must
            ' stay identical to the first overload.
            dtResult = CysaTo.StoredProcedureCallerClasses.RetrievalProcedures.SpObtenerEntidadesPorFecha(iIDEmpresa, entidadTipo, dtFechaAlDia, bIncluirEntidadesInactivo)

            lsEntidades = New List(Of SoporteEntidades.EntidadPorFecha)

            For Each row As DataRow In dtResult.Rows
                lsEntidades.Add(New SoporteEntidades.EntidadPorFecha(CType(row.Item("IDEntidad"), Integer), _
                                                                      CType(row.Item("IDEntidadTipo"), Integer), _
                                                                      CType(row.Item("SecuenciaEntidad"), Integer), _
                                                                      CType(row.Item("NombreEntidad"), String), _
                                                                      CType(row.Item("RemanenteEntidad"), Double), _
                                                                      CType(row.Item("EsActivo"), Boolean)))
            Next

        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try

        Return lsEntidades
    End Function


    ''' <summary>
    ''' Finds an entity by exact name within one company and type, returning Nothing when none
    ''' matches. With at most one row and no sort, the query does not determine which row is
    ''' returned if several share the name.
    ''' </summary>
    Public Shared Function ObtenerEntidad(ByVal iIdEmpresa As Integer, _
                                  ByVal iIdTipo As Integer, _
                                  ByVal strNombreEntidad As String) _
                                   As CysaTo.EntityClasses.EntidadEntity

        Dim collEntidad As CysaTo.CollectionClasses.EntidadCollection = Nothing
        Dim entidad As CysaTo.EntityClasses.EntidadEntity = Nothing

        Dim predicate As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = Nothing
        predicate = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression()

        predicate.AddWithAnd(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(CysaTo.HelperClasses.EntidadFields.Idempresa, SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, iIdEmpresa))

        predicate.AddWithAnd(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(CysaTo.HelperClasses.EntidadFields.IdentidadTipo _
                    , SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, iIdTipo))

        predicate.AddWithAnd(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(CysaTo.HelperClasses.EntidadFields.NombreEntidad, SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, strNombreEntidad))

        collEntidad = New CysaTo.CollectionClasses.EntidadCollection()
        collEntidad.GetMulti(predicate, 1)

        ' An empty result leaves entidad as Nothing, which callers must check for.
        If collEntidad.Count > 0 Then
            entidad = collEntidad(0)
        End If

        Return entidad
    End Function

    ''' <summary>
    ''' Este método a travéz de sus parametros valida las entidades segun sea el caso.
    ''' </summary>
    ''' <param name="iIDEntidad">Parametro de tipo entero. Indica el id de la entidad a validar.</param>
    ''' <param name="bCheckApunteEnElFuturo">Parametro de tipo boolean por referencia.</param>
    ''' <param name="bCheckRemanenteCero">Parametro de tipo boolean por referencia.</param>
    ''' <param name="bEntidadTieneAlarmas">Parametro de tipo boolean por referencia. </param>
    ''' <param name="bEntidadTieneApuntesEnElFuturo">Parametro de tipo boolean por referencia. </param>
    ''' <param name="bEntidadTienePlanificacionesEnElFuturo">Parametro de tipo boolean por referencia. </param>
    ''' <param name="bImporteEntidadEsCero">Parametro de tipo boolean por referencia. </param>
    ''' <remarks></remarks>
    Public Shared Sub ValidarParametrosParaEntidad(ByVal iIDEntidad As Integer _
                                                    , ByVal bCheckApunteEnElFuturo As Boolean _
                                                    , ByVal bCheckRemanenteCero As Boolean _
                                                    , ByRef bEntidadTieneAlarmas As Boolean _
                                                    , ByRef bEntidadTieneApuntesEnElFuturo As Boolean _
                                                    , ByRef bEntidadTienePlanificacionesEnElFuturo As Boolean _
                                                    , ByRef bImporteEntidadEsCero As Boolean)

        ' Passes the two check switches to the procedure. The four ByRef flags come back set by
        ' the procedure, and their values on entry are replaced only as far as the procedure
        ' writes them.
        CysaTo.StoredProcedureCallerClasses.ActionProcedures.SpValidarParametrosParaEntidad(iIDEntidad _
                                                                                                    , bCheckApunteEnElFuturo _
                                                                                                    , bCheckRemanenteCero _
                                                                                                    , bEntidadTieneAlarmas _
                                                                                                    , bEntidadTieneApuntesEnElFuturo _
                                                                                                    , bEntidadTienePlanificacionesEnElFuturo _
                                                                                                    , bImporteEntidadEsCero)

    End Sub

    ''' <summary>
    ''' Obtiene la descripción de las entidades por tipo el nro las entidades
    ''' activas, inactivas y el importe total a una fecha dada
    ''' </summary>
    ''' <param name="iIDEmpresa">Entero que identifica la empresa actual</param>
    ''' <param name="iIDEntidadTipo">Entero que identifica el tipo de entidad que se desea obtener la descripción</param>
    ''' <param name="dtFecha">Fecha a la cual se quiere calcular la descripción</param>
    ''' <param name="iNroActivas">Entero de salida con el nro de entidades activas a la fecha determinada</param>
    ''' <param name="iNroInactivas">Entero de salida con el nro de entidades inactivas a la fecha determinada</param>
    ''' <param name="dImporteTodasEntidades">Valor double de salida con la suma del importe de todas las entidades a la fecha determinada</param>
    ''' <remarks></remarks>
    Public Shared Sub ObtenerDescripcionEntidadPorTipo(ByVal iIDEmpresa As Integer, ByVal iIDEntidadTipo As Integer, ByVal dtFecha As System.DateTime, ByRef iNroActivas As Integer, ByRef iNroInactivas As Integer, ByRef dImporteTodasEntidades As Double)
        ' Hands its parameters straight to the procedure. iNroActivas, iNroInactivas and
        ' dImporteTodasEntidades are filled through the ByRef arguments.
        Call CysaTo.StoredProcedureCallerClasses.ActionProcedures.SpObtenerDescripcionEntidadPorTipo(iIDEmpresa, iIDEntidadTipo, dtFecha, iNroActivas, iNroInactivas, dImporteTodasEntidades)
    End Sub

#End Region


End Class
