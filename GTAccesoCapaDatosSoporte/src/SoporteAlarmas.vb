' Reads and writes alarm data through LLBLGen self-servicing collections, entities and
' stored-procedure wrappers. The read methods load alarms, icons and alarm types in a fixed order,
' and two checks report whether an alarm's name, or its level within one alarm type, is still free
' in a company. The add, edit and delete methods persist an alarm together with its child
' entity-link rows. Each of them runs in its own ReadCommitted transaction, except the import
' variant, which joins a transaction supplied by the caller. Expired alarms come from a stored
' procedure and are grouped by alarm group into read-only AlarmaExpiradaPorFecha objects.
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports GTAccesoCapaDatos.DatabaseSpecific
Imports CysaTo.CollectionClasses
Imports CysaTo.EntityClasses
Imports CysaTo.StoredProcedureCallerClasses
Imports System.ComponentModel
Imports SD.LLBLGen.Pro.ORMSupportClasses
Public Class SoporteAlarmas

    ''' <summary>
    ''' Returns every company's alarms when iEmpresaID is zero or negative, because the predicate is
    ''' then left empty; the 0 passed to GetMulti means no row limit.
    ''' </summary>
    Public Shared Function ObtenerAlarmas(ByVal iEmpresaID As Integer, ByVal bNivelAscending As Boolean) As AlarmaCollection
        Dim alarmas As AlarmaCollection = Nothing
        Dim filtros As IPredicateExpression = Nothing
        Dim ordenadores As ISortExpression = Nothing
        'generar filtros
        filtros = New PredicateExpression
        If iEmpresaID > 0 Then
            filtros.Add(AlarmaFields.Idempresa = iEmpresaID)
        End If
        'ordenar
        ordenadores = New SortExpression
        If bNivelAscending Then
            ' The Or operator combines the field and the direction into one LLBLGen sort clause,
            ' so the SQL query orders by alarm level.
            ordenadores.Add(AlarmaFields.NivelAlarma Or SortOperator.Ascending)
        Else
            ordenadores.Add(AlarmaFields.NivelAlarma Or SortOperator.Descending)
        End If
        alarmas = New AlarmaCollection
        alarmas.GetMulti(filtros,0,ordenadores)
        'ordenar una segunda vez, de preferencia en ambiente desconectado! esto para ordenar los alarmatipoID 
        alarmas.Sort(2, ListSortDirection.Ascending, New SortDouble())
        Return alarmas
    End Function


    ''' <summary>
    ''' Loads all icons with no filter, ordered by their ribbon name.
    ''' </summary>
    Public Shared Function ObtenerAlarmaIconos() As AlarmaIconCollection
        Dim AlarmasIconos As AlarmaIconCollection = Nothing
        Dim ordenadores As ISortExpression = Nothing
        'ordenar
        ordenadores = New SortExpression
        ordenadores.Add(AlarmaIconFields.NombreRibbonAlarmaIcon Or SortOperator.Ascending)
        AlarmasIconos = New AlarmaIconCollection
        AlarmasIconos.GetMulti(Nothing,0,ordenadores)
        Return AlarmasIconos
    End Function


    ''' <summary>
    ''' Returns True when no alarm in the given company uses strNombre. When editing, pass the
    ''' alarm's own id as iNombreDueno so its current row is excluded; the default of -1 skips that
    ''' exclusion for new alarms. For example, editing alarm 7 named "X" queries name='X' AND
    ''' company=e AND id&lt;&gt;7, and if only alarm 7 has that name the count is 0 and the result
    ''' is True.
    ''' </summary>
    Public Shared Function VerificaAlarmaNombreUnico(ByVal iActualEmpresaSeleccionadaID As Integer, ByVal strNombre As String, Optional ByVal iNombreDueno As Integer = -1) As Boolean
        Dim alarmas As AlarmaCollection = Nothing
        Dim filtros As IPredicateExpression = Nothing
        filtros = New PredicateExpression
        filtros.Add(AlarmaFields.NombreAlarma = strNombre)
        filtros.AddWithAnd(AlarmaFields.Idempresa = iActualEmpresaSeleccionadaID)
        If iNombreDueno >= 0 Then
            filtros.AddWithAnd(AlarmaFields.Idalarma <> iNombreDueno)
        End If
        alarmas = New AlarmaCollection
        ' Fetches at most one row, because only whether a row exists matters.
        alarmas.GetMulti(filtros,1)
        Return alarmas.Count = 0
    End Function


    ''' <summary>
    ''' Level uniqueness is scoped by company and by alarma type, so the same level may repeat
    ''' across types. The level is matched by exact Double equality.
    ''' </summary>
    Public Shared Function VerificaAlarmaNivelUnico(ByVal iActualEmpresaSeleccionadaID As Integer, ByVal alarmaTipo As enDBAlarmaTipo, ByVal dNivel As Double, Optional ByVal iNombreDueno As Integer = -1) As Boolean
        Dim alarmas As AlarmaCollection = Nothing
        Dim filtros As IPredicateExpression = Nothing
        filtros = New PredicateExpression
        filtros.Add(AlarmaFields.NivelAlarma = dNivel)
        filtros.AddWithAnd(AlarmaFields.Idempresa = iActualEmpresaSeleccionadaID)
        filtros.AddWithAnd(AlarmaFields.IdalarmaTipo = alarmaTipo)
        If iNombreDueno >= 0 Then
            filtros.AddWithAnd(AlarmaFields.Idalarma <> iNombreDueno)
        End If
        alarmas = New AlarmaCollection
        alarmas.GetMulti(filtros,1)
        Return alarmas.Count = 0
    End Function


    ''' <summary>
    ''' Overwrites the entity's company id with the selected company before saving. Each entity is
    ''' added to the transaction before its Save, so all writes commit or roll back together.
    ''' </summary>
    Public Shared Sub AgregarAlarma(ByVal iActualEmpresaSeleccionadaID As Integer, ByVal alarma As AlarmaEntity)
        Dim trans As Transaction = Nothing
        trans = New Transaction(IsolationLevel.ReadCommitted, "Agregaralarma")
        'agregar alarma
        Try
            trans.Add(alarma)
            alarma.Idempresa = iActualEmpresaSeleccionadaID
            alarma.Save
            ' Child entity-link rows are saved only for manually defined alarms. For any other
            ' type they are not persisted.
            If alarma.IdalarmaTipo = enDBAlarmaTipo.DefinidoManualmente Then
                ' False asks for the related collection already held by the entity rather than a
                ' fresh database fetch, so the rows the caller added in memory are the ones saved.
                trans.Add(alarma.GetMultiAlarmaEntidad(False))
                alarma.GetMultiAlarmaEntidad(False).SaveMulti
            End If
            trans.Commit
        Catch ex As Exception
            trans.Rollback()
            ' Callers get a new Exception that carries the original message and inner exception,
            ' not the caught exception object.
            Throw New Exception(ex.Message,ex.InnerException)
        Finally
            trans.Dispose
        End Try
    End Sub

    ''' <summary>
    ''' The caller owns trans and must commit, roll back and dispose it. The company id is not set
    ''' here, so it must already be on the entity.
    ''' </summary>
    Public Shared Sub AgregarAlarmaParaImportacion(ByVal alarma As AlarmaEntity, ByVal trans As Transaction)

        'agregar alarma
        Try
            trans.Add(alarma)
            alarma.Save
            If alarma.IdalarmaTipo = enDBAlarmaTipo.DefinidoManualmente Then
                trans.Add(alarma.GetMultiAlarmaEntidad(False))
                alarma.GetMultiAlarmaEntidad(False).SaveMulti
            End If
        Catch ex As Exception
            Throw New Exception(ex.Message,ex.InnerException)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces all of the alarm's links: every existing child row is deleted, then one row is
    ''' added per id in lsEntidad, but only for manually defined alarms. For example, links {3,5}
    ''' with lsEntidad {5,9} end as {5,9}. A non-manual alarm ends with no links, and lsEntidad is
    ''' not read in that case.
    ''' </summary>
    Public Shared Sub EditarAlarma(ByVal alarma As AlarmaEntity, ByVal lsEntidad As List(Of Integer))
        Dim trans As Transaction = Nothing
        trans = New Transaction(IsolationLevel.ReadCommitted, "EditarAlarma")
        'editar alarma
        Try
            trans.Add(alarma)
            alarma.Save
            'agragar las referencias a la base de datos
            trans.Add(alarma.GetMultiAlarmaEntidad(False))
            'remover todas las entidades asignadas a la alarma
            alarma.GetMultiAlarmaEntidad(False).DeleteMulti
            If alarma.IdalarmaTipo = enDBAlarmaTipo.DefinidoManualmente Then
                'agregar las entidades seleccionadas para el uso de la alarma a las que se aplicara
                For Each iEntidad As Integer In lsEntidad
                    ' AddNew creates a child linked to this alarm inside its collection, and only
                    ' the entity id needs setting before SaveMulti.
                    alarma.GetMultiAlarmaEntidad(False).AddNew.Identidad = iEntidad
                Next
                alarma.GetMultiAlarmaEntidad(False).SaveMulti
            End If
            trans.Commit
        Catch ex As Exception
            trans.Rollback()
            Throw New Exception(ex.Message,ex.InnerException)
        Finally
            trans.Dispose
        End Try
    End Sub


    ''' <summary>
    ''' True forces a database fetch of the child rows, so the stored links are deleted even if the
    ''' entity holds none in memory. The children are removed before the parent row.
    ''' </summary>
    Public Shared Sub EliminarAlarma(ByVal alarma As AlarmaEntity)
        Dim trans As Transaction = Nothing
        trans = New Transaction(IsolationLevel.ReadCommitted, "EliminarAlarma")
        'eliminar la alarma
        Try
            trans.Add(alarma.GetMultiAlarmaEntidad(True))
            alarma.GetMultiAlarmaEntidad(True).DeleteMulti
            trans.Add(alarma)
            alarma.Delete
            trans.Commit
        Catch ex As Exception
            trans.Rollback()
            Throw New Exception(ex.Message,ex.InnerException)
        Finally
            trans.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Loads all alarm types ordered by their sequence value.
    ''' </summary>
    Public Shared Function ObtenerAlarmaTipos() As AlarmaTipoCollection
        Dim AlarmaTipos As AlarmaTipoCollection = Nothing
        Dim ordenadores As ISortExpression = Nothing
        'ordenar
        ordenadores = New SortExpression
        ordenadores.Add(AlarmaTipoFields.SecuenciaAlarmaTipo Or SortOperator.Ascending)
        AlarmaTipos = New AlarmaTipoCollection
        AlarmaTipos.GetMulti(Nothing,0,ordenadores)
        Return AlarmaTipos
    End Function


    ''' <summary>
    ''' The stored procedure writes its result into strEntidad through an output parameter; if it
    ''' writes nothing, the empty initial value is returned.
    ''' </summary>
    Public Shared Function ObtenerEntidadesPorAlarmaString(ByVal iAlarmaID As Integer) As String
        Dim strEntidad As String = String.Empty
        ActionProcedures.SpObtenerEntidadesPorAlarma(iAlarmaID, strEntidad)
        Return strEntidad
    End Function


    ''' <summary>
    ''' Groups the procedure's rows by IDAlarmaGrupo, keeping row order inside each list. For
    ''' example, rows (alarm 1, group 4), (alarm 2, group 4) and (alarm 3, group 6) give {4: [1, 2],
    ''' 6: [3]}, and an empty table gives an empty dictionary.
    ''' </summary>
    Public Shared Function ObtenerAlarmasExpiradasPorFecha(ByVal iIdEmpresa As Integer) As Dictionary(Of Integer, List(Of AlarmaExpiradaPorFecha))
        Dim listaAlarmas As Dictionary(Of Integer, List(Of AlarmaExpiradaPorFecha)) = Nothing
        Dim dtAlarmaExpirada As DataTable = Nothing

        Dim iIDAlarma As Integer = -1
        Dim iIDAlarmaTipo As Integer = -1
        Dim iIDAlarmaGrupo As Integer = -1
        Dim strNombreAlarma As String = String.Empty
        Dim dNivelAlarma As Double = -1
        Dim dtFechaAlarmaExpirada As Nullable(Of DateTime) = Nothing

        dtAlarmaExpirada = RetrievalProcedures.SpObtenerAlarmasExpiradasPorFecha(iIdEmpresa)

        listaAlarmas = New Dictionary(Of Integer, List(Of AlarmaExpiradaPorFecha))
        For Each dRow As DataRow In dtAlarmaExpirada.Rows
            ' Only FechaAlarmaExpirada is checked for DBNull; a null in any other column makes its
            ' CType throw.
            iIDAlarma = CType(dRow.Item("IDAlarma"), Integer)
            iIDAlarmaTipo = CType(dRow.Item("IDAlarmaTipo"), Integer)
            iIDAlarmaGrupo = CType(dRow.Item("IDAlarmaGrupo"), Integer)
            strNombreAlarma = CType(dRow.Item("NombreAlarma"), String)
            dNivelAlarma = CType(dRow.Item("NivelAlarma"), Double)
            If dRow.Item("FechaAlarmaExpirada") IsNot DBNull.Value Then
                dtFechaAlarmaExpirada = CType(dRow.Item("FechaAlarmaExpirada"), DateTime)
            Else
                dtFechaAlarmaExpirada = Nothing
            End If

            ' Creates each group's list the first time that group id appears.
            If Not listaAlarmas.ContainsKey(iIDAlarmaGrupo) Then
                listaAlarmas.Add(iIDAlarmaGrupo, New List(Of AlarmaExpiradaPorFecha))
            End If

            listaAlarmas(iIDAlarmaGrupo).Add(New AlarmaExpiradaPorFecha(iIDAlarma, iIDAlarmaTipo, strNombreAlarma, dNivelAlarma, dtFechaAlarmaExpirada))
        Next

        Return listaAlarmas
    End Function

    ''' <summary>
    ''' Returns the procedure's table unchanged, without mapping it to objects.
    ''' </summary>
    Public Shared Function spObtenerListaAlarmasGrupoPorEmpresa(ByVal iIdEmpresa As Integer) As DataTable
        Dim dtRecPeriodicoE As DataTable = Nothing
        dtRecPeriodicoE = RetrievalProcedures.SpObtenerListaAlarmasGrupoPorEmpresa(iIdEmpresa)
        Return dtRecPeriodicoE
    End Function

    ''' <summary>
    ''' Immutable holder for one expired-alarm row: values are set only by the constructors and
    ''' exposed through read-only properties.
    ''' </summary>
    Public Class AlarmaExpiradaPorFecha
        ''' <summary>
        ''' These initial values are always replaced, since both constructors assign every field.
        ''' </summary>
        Private _iIDAlarma As Integer = -1
        Private _iIDAlarmaTipo As Integer = -1
        Private _strNombreAlarma As String = String.Empty
        Private _dNivelAlarma As Double = 0
        Private _dtFechaAlarmaExpirada As Nullable(Of DateTime) = Nothing

        ''' <summary>
        ''' Used when there is no expiry date, and leaves FechaAlarmaExpirada as Nothing.
        ''' </summary>
        Public Sub New(ByVal iIDAlarma As Integer, ByVal iIDAlarmaTipo As Integer, ByVal strNombreAlarma As String, ByVal dNivelAlarma As Double)
            MyBase.New
            _iIDAlarma = iIDAlarma
            _iIDAlarmaTipo = iIDAlarmaTipo
            _strNombreAlarma = strNombreAlarma
            _dNivelAlarma = dNivelAlarma
            _dtFechaAlarmaExpirada = Nothing
        End Sub

        Public Sub New(ByVal iIDAlarma As Integer, ByVal iIDAlarmaTipo As Integer, ByVal strNombreAlarma As String, ByVal dNivelAlarma As Double, ByVal dtFechaAlarmaExpirada As Nullable(Of DateTime))
            MyBase.New
            _iIDAlarma = iIDAlarma
            _iIDAlarmaTipo = iIDAlarmaTipo
            _strNombreAlarma = strNombreAlarma
            _dNivelAlarma = dNivelAlarma
            _dtFechaAlarmaExpirada = dtFechaAlarmaExpirada
        End Sub

        Public ReadOnly Property IDAlarmaTipo() As Integer
            Get
                Return _iIDAlarmaTipo
            End Get
        End Property

        Public ReadOnly Property IDAlarma() As Integer
            Get
                Return _iIDAlarma
            End Get
        End Property

        Public ReadOnly Property NombreAlarma() As String
            Get
                Return _strNombreAlarma
            End Get
        End Property

        Public ReadOnly Property NivelAlarma() As Double
            Get
                Return _dNivelAlarma
            End Get
        End Property

        Public ReadOnly Property FechaAlarmaExpirada() As Nullable(Of DateTime)
            Get
                Return _dtFechaAlarmaExpirada
            End Get
        End Property

    End Class

End Class
