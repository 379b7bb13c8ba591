' Stand-in for SD.LLBLGen.Pro.ORMSupportClasses (DaoBase, the dynamic query engine base, typed views, element
' creator) and SD.LLBLGen.Pro.DQE.SqlServer (DynamicQueryEngine): writes SELECT / INSERT / UPDATE / DELETE for the
' MariaDB stand-in in sql_mode MSSQL ([names], LIMIT/OFFSET, LAST_INSERT_ID(), no catalog or schema names), every
' value as a parameter, and converts what it reads to the .NET type each field declares.
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Globalization
Imports System.Runtime.Serialization
Imports System.Text

Namespace SD.LLBLGen.Pro.ORMSupportClasses

    Public Interface IDao
        Sub FetchExisting(entityToFetch As IEntity, containingTransaction As ITransaction, prefetchPathToUse As IPrefetchPath, contextToUse As Context, excludedIncludedFields As ExcludeIncludeFieldsList)
        Function AddNew(fieldsToInsert As IEntityFields, containingTransaction As ITransaction) As Boolean
        Function UpdateExisting(fieldsToUpdate As IEntityFields, containingTransaction As ITransaction) As Boolean
        Function UpdateExisting(fieldsToUpdate As IEntityFields, containingTransaction As ITransaction, updateRestriction As IPredicate) As Boolean
        Function DeleteExisting(fieldsToDelete As IEntityFields, containingTransaction As ITransaction) As Boolean
        Function DeleteExisting(fieldsToDelete As IEntityFields, containingTransaction As ITransaction, deleteRestriction As IPredicate) As Boolean
    End Interface

    ''' <summary>Base of the dynamic query engines.</summary>
    Public MustInherit Class DynamicQueryEngineBase
    End Class

    Public Interface IRetrievalQuery
        ReadOnly Property Command As IDbCommand
        ReadOnly Property Parameters As List(Of IDataParameter)
    End Interface

    ''' <summary>A stored procedure call prepared as a query.</summary>
    Public Class RetrievalQuery
        Implements IRetrievalQuery
        Private ReadOnly _comando As IDbCommand
        Private ReadOnly _parametros As New List(Of IDataParameter)
        Public Sub New(command As IDbCommand)
            _comando = command
        End Sub
        Public ReadOnly Property Command As IDbCommand Implements IRetrievalQuery.Command
            Get
                Return _comando
            End Get
        End Property
        Public ReadOnly Property Parameters As List(Of IDataParameter) Implements IRetrievalQuery.Parameters
            Get
                Return _parametros
            End Get
        End Property
    End Class

    ''' <summary>Data access for one entity (and for projections): builds the SQL and runs it on the connection that the generated DAO supplies.</summary>
    Public MustInherit Class DaoBase
        Implements IDao

        ''' <summary>Seconds a command may run; set through the generated DbUtils.CommandTimeOut.</summary>
        Public Shared Property CommandTimeOut As Integer = 30

        Private ReadOnly _nombreEntidad As String
        Private ReadOnly _fabrica As IEntityFactory

        Protected Sub New(inheritanceInfoProviderToUse As IInheritanceInfoProvider, dqeToUse As DynamicQueryEngineBase, typeOfInheritance As InheritanceHierarchyType, entityName As String, entityFactory As IEntityFactory)
            ' The inheritance info provider, query engine and hierarchy type passed in are ignored
            ' by this stub, which writes its own SQL text; the real DaoBase keeps them and has the
            ' given query engine produce the queries and handle inheritance.
            _nombreEntidad = entityName
            _fabrica = entityFactory
        End Sub

        Public Property EntityFactoryToUse As IEntityFactory

        Protected MustOverride Function DetermineConnectionToUse(transactionToUse As ITransaction) As IDbConnection
        Protected MustOverride Function CreateDataAdapter() As DbDataAdapter

#Region "Ejecucion"
        ''' <summary>Runs a command with the SQL and parameters on the transaction's connection or on a connection of its own.</summary>
        Private Function Ejecutar(Of T)(trans As ITransaction, strSql As String, c As ConstructorSql, accion As Func(Of IDbCommand, T)) As T
            Dim cn As IDbConnection = DetermineConnectionToUse(trans)
            Dim blnPropia As Boolean = (trans Is Nothing)
            Try
                If cn.State <> ConnectionState.Open Then cn.Open()
                Using cmd As IDbCommand = cn.CreateCommand()
                    cmd.CommandText = strSql
                    cmd.CommandTimeout = CommandTimeOut
                    If trans IsNot Nothing Then cmd.Transaction = trans.PhysicalTransaction
                    For Each p As KeyValuePair(Of String, Object) In c.Parametros
                        Dim prm As IDbDataParameter = cmd.CreateParameter()
                        prm.ParameterName = p.Key
                        prm.Value = p.Value
                        cmd.Parameters.Add(prm)
                    Next
                    Return accion(cmd)
                End Using
            Catch ex As Exception When Not TypeOf ex Is ORMQueryExecutionException
                Throw New ORMQueryExecutionException(ex.Message, strSql, ex)
            Finally
                If blnPropia Then
                    cn.Close()
                    cn.Dispose()
                End If
            End Try
        End Function

        Private Function LeerFilas(trans As ITransaction, strSql As String, c As ConstructorSql) As List(Of Object())
            Return Ejecutar(trans, strSql, c,
                Function(cmd)
                    Dim filas As New List(Of Object())
                    Using rd As IDataReader = cmd.ExecuteReader()
                        While rd.Read()
                            Dim valores(rd.FieldCount - 1) As Object
                            rd.GetValues(valores)
                            filas.Add(valores)
                        End While
                    End Using
                    Return filas
                End Function)
        End Function

        ''' <summary>A value read from MariaDB as the .NET type the field declares (e.g. sbyte/ulong to Boolean, decimal to Double, string to Guid).</summary>
        Public Shared Function ConvertirValor(valor As Object, tipo As Type) As Object
            If valor Is Nothing OrElse valor Is DBNull.Value Then Return Nothing
            If tipo Is Nothing Then Return valor
            Dim t As Type = If(Nullable.GetUnderlyingType(tipo), tipo)
            If t.IsInstanceOfType(valor) Then Return valor
            If t Is GetType(Boolean) Then
                If TypeOf valor Is String Then Return CStr(valor) <> "0" AndAlso CStr(valor) <> ""
                If TypeOf valor Is Byte() Then Return DirectCast(valor, Byte()).Length > 0 AndAlso DirectCast(valor, Byte())(0) <> 0
                Return Convert.ToDecimal(valor, CultureInfo.InvariantCulture) <> 0D
            End If
            If t Is GetType(Guid) Then
                If TypeOf valor Is Byte() Then Return New Guid(DirectCast(valor, Byte()))
                Return New Guid(valor.ToString())
            End If
            If t.IsEnum Then Return [Enum].ToObject(t, Convert.ChangeType(valor, [Enum].GetUnderlyingType(t), CultureInfo.InvariantCulture))
            If t Is GetType(TimeSpan) AndAlso TypeOf valor Is DateTime Then Return DirectCast(valor, DateTime).TimeOfDay
            If t Is GetType(Byte()) AndAlso TypeOf valor Is String Then Return Encoding.UTF8.GetBytes(CStr(valor))
            If t Is GetType(String) AndAlso TypeOf valor Is Byte() Then Return Encoding.UTF8.GetString(DirectCast(valor, Byte()))
            If TypeOf valor Is Boolean AndAlso t IsNot GetType(String) Then valor = If(DirectCast(valor, Boolean), 1, 0)
            Return Convert.ChangeType(valor, t, CultureInfo.InvariantCulture)
        End Function
#End Region

#Region "Texto SQL"
        ''' <summary>FROM clause: the table of the first field, or the joins of the relations.</summary>
        Private Shared Function Desde(principal As IEntityFieldCore, relaciones As IRelationCollection) As String
            If relaciones Is Nothing OrElse relaciones.Count = 0 Then
                Dim strDesde As String = ConstructorSql.Nombre(principal.PersistenceInfo.SourceObjectName)
                If Not String.IsNullOrEmpty(principal.ObjectAlias) Then strDesde &= " AS " & ConstructorSql.Nombre(principal.ObjectAlias)
                Return strDesde
            End If
            Dim sb As New StringBuilder()
            Dim presentes As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            For Each r As Object In relaciones
                Dim rel As EntityRelation = TryCast(r, EntityRelation)
                If rel Is Nothing Then Continue For
                Dim inicio As List(Of IEntityFieldCore) = Nothing, fin As List(Of IEntityFieldCore) = Nothing
                rel.Lados(inicio, fin)
                Dim strTablaI As String = inicio(0).PersistenceInfo.SourceObjectName, strTablaF As String = fin(0).PersistenceInfo.SourceObjectName
                Dim strClaveI As String = If(rel.AliasStartEntity <> "", rel.AliasStartEntity, strTablaI)
                Dim strClaveF As String = If(rel.AliasEndEntity <> "", rel.AliasEndEntity, strTablaF)
                Dim condiciones As New List(Of String)
                For i As Integer = 0 To inicio.Count - 1
                    condiciones.Add(ConstructorSql.Nombre(strClaveI) & "." & ConstructorSql.Nombre(inicio(i).PersistenceInfo.SourceColumnName) & " = " & ConstructorSql.Nombre(strClaveF) & "." & ConstructorSql.Nombre(fin(i).PersistenceInfo.SourceColumnName))
                Next
                Dim strOn As String = " ON " & String.Join(" AND ", condiciones)
                Dim strTipo As String = " INNER JOIN "
                If rel.HintForJoins = JoinHint.Left Then strTipo = " LEFT JOIN "
                If rel.HintForJoins = JoinHint.Right Then strTipo = " RIGHT JOIN "
                If presentes.Count = 0 Then
                    sb.Append(Tabla(strTablaI, rel.AliasStartEntity)).Append(strTipo).Append(Tabla(strTablaF, rel.AliasEndEntity)).Append(strOn)
                ElseIf presentes.Contains(strClaveI) AndAlso Not presentes.Contains(strClaveF) Then
                    sb.Append(strTipo).Append(Tabla(strTablaF, rel.AliasEndEntity)).Append(strOn)
                ElseIf presentes.Contains(strClaveF) AndAlso Not presentes.Contains(strClaveI) Then
                    If rel.HintForJoins = JoinHint.Left Then strTipo = " RIGHT JOIN " Else If rel.HintForJoins = JoinHint.Right Then strTipo = " LEFT JOIN "
                    sb.Append(strTipo).Append(Tabla(strTablaI, rel.AliasStartEntity)).Append(strOn)
                ElseIf Not presentes.Contains(strClaveF) Then
                    sb.Append(" CROSS JOIN ").Append(Tabla(strTablaI, rel.AliasStartEntity)).Append(strTipo).Append(Tabla(strTablaF, rel.AliasEndEntity)).Append(strOn)
                Else
                    Continue For
                End If
                presentes.Add(strClaveI)
                presentes.Add(strClaveF)
            Next
            Return sb.ToString()
        End Function

        Private Shared Function Tabla(strTabla As String, strAlias As String) As String
            If String.IsNullOrEmpty(strAlias) Then Return ConstructorSql.Nombre(strTabla)
            Return ConstructorSql.Nombre(strTabla) & " AS " & ConstructorSql.Nombre(strAlias)
        End Function

        Private Shared Function Donde(c As ConstructorSql, filtro As IPredicate) As String
            If filtro Is Nothing Then Return ""
            Dim strWhere As String = c.Predicado(filtro)
            Return If(strWhere = "", "", " WHERE " & strWhere)
        End Function

        Private Shared Function ConstruirSelect(campos As IList(Of IEntityFieldCore), c As ConstructorSql, filtro As IPredicate, relaciones As IRelationCollection, orden As ISortExpression, grupo As IGroupByCollection, lngMax As Long, intPagina As Integer, intTamano As Integer, blnDistinto As Boolean) As String
            Dim lista As New List(Of String)
            For Each f As IEntityFieldCore In campos
                lista.Add(ConstructorSql.CampoConAgregado(f) & " AS " & ConstructorSql.Nombre(f.Alias))
            Next
            Dim sb As New StringBuilder("SELECT ")
            If blnDistinto Then sb.Append("DISTINCT ")
            sb.Append(String.Join(", ", lista)).Append(" FROM ").Append(Desde(campos(0), relaciones)).Append(Donde(c, filtro))
            If grupo IsNot Nothing AndAlso grupo.Count > 0 Then
                Dim grupos As New List(Of String)
                For Each f As IEntityFieldCore In grupo
                    grupos.Add(ConstructorSql.Campo(f))
                Next
                sb.Append(" GROUP BY ").Append(String.Join(", ", grupos))
                If grupo.HavingClause IsNot Nothing Then
                    Dim strHaving As String = c.Predicado(grupo.HavingClause)
                    If strHaving <> "" Then sb.Append(" HAVING ").Append(strHaving)
                End If
            End If
            If orden IsNot Nothing AndAlso orden.Count > 0 Then
                Dim orden2 As New List(Of String)
                For Each s As ISortClause In orden
                    orden2.Add(ConstructorSql.Campo(s.FieldToSortCore) & If(s.SortOperatorToUse = SortOperator.Descending, " DESC", " ASC"))
                Next
                sb.Append(" ORDER BY ").Append(String.Join(", ", orden2))
            End If
            If intTamano > 0 AndAlso intPagina > 0 Then
                sb.Append(" LIMIT ").Append(intTamano).Append(" OFFSET ").Append(CLng(intPagina - 1) * intTamano)
            ElseIf lngMax > 0 Then
                sb.Append(" LIMIT ").Append(lngMax)
            End If
            Return sb.ToString()
        End Function

        Private Shared Function ClavePrimaria(campos As IEntityFields, c As ConstructorSql) As String
            Dim partes As New List(Of String)
            For Each f As IEntityField In campos.PrimaryKeyFields
                Dim valor As Object = If(f.DbValue IsNot Nothing, f.DbValue, f.CurrentValue)
                partes.Add(ConstructorSql.Campo(f) & " = " & c.Parametro(valor))
            Next
            Return String.Join(" AND ", partes)
        End Function

        Private Function CamposDeEntidad() As IEntityFields
            Dim fabrica As IEntityFactory = If(EntityFactoryToUse, _fabrica)
            Return fabrica.CreateFields()
        End Function
#End Region

#Region "Lectura de entidades"
        Private Shared Sub LlenarEntidad(e As IEntity, campos As List(Of IEntityFieldCore), fila As Object())
            For i As Integer = 0 To campos.Count - 1
                Dim f As IEntityField = e.Fields(campos(i).FieldIndex)
                f.ForcedCurrentValueWrite(ConvertirValor(fila(i), f.DataType))
            Next
            e.Fields.State = EntityState.Fetched
            e.Fields.IsDirty = False
            e.IsNew = False
        End Sub

        Private Shared Function CamposALeer(plantilla As IEntityFields, excluir As ExcludeIncludeFieldsList) As List(Of IEntityFieldCore)
            Dim lista As New List(Of IEntityFieldCore)
            For i As Integer = 0 To plantilla.Count - 1
                If excluir Is Nothing OrElse excluir.Count = 0 OrElse Not excluir.Excluye(plantilla(i)) Then lista.Add(plantilla(i))
            Next
            Return lista
        End Function

        ''' <summary>Reads an entity by the primary key values held in its fields.</summary>
        Public Sub FetchExisting(entityToFetch As IEntity, containingTransaction As ITransaction, prefetchPathToUse As IPrefetchPath, contextToUse As Context, excludedIncludedFields As ExcludeIncludeFieldsList) Implements IDao.FetchExisting
            Dim campos As List(Of IEntityFieldCore) = CamposALeer(entityToFetch.Fields, excludedIncludedFields)
            Dim c As New ConstructorSql()
            Dim partes As New List(Of String)
            For Each f As IEntityField In entityToFetch.Fields.PrimaryKeyFields
                partes.Add(ConstructorSql.Campo(f) & " = " & c.Parametro(f.CurrentValue))
            Next
            Dim strSql As String = ConstruirSelect(campos, c, Nothing, Nothing, Nothing, Nothing, 0, 0, 0, False) & " WHERE " & String.Join(" AND ", partes)
            Dim filas As List(Of Object()) = LeerFilas(containingTransaction, strSql, c)
            If filas.Count = 0 Then Return
            LlenarEntidad(entityToFetch, campos, filas(0))
            If contextToUse IsNot Nothing Then contextToUse.Add(entityToFetch)
            If prefetchPathToUse IsNot Nothing Then Precargar(containingTransaction, New List(Of IEntity) From {entityToFetch}, prefetchPathToUse)
        End Sub

        Public Function GetMulti(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, selectFilter As IPredicate, relations As IRelationCollection, pageNumber As Integer, pageSize As Integer) As Boolean
            Me.EntityFactoryToUse = entityFactoryToUse
            Return PerformGetMultiAction(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, Nothing, Nothing, pageNumber, pageSize)
        End Function

        Public Function GetMulti(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, entityFactoryToUse As IEntityFactory, selectFilter As IPredicate, relations As IRelationCollection, prefetchPathToUse As IPrefetchPath) As Boolean
            Me.EntityFactoryToUse = entityFactoryToUse
            Return PerformGetMultiAction(containingTransaction, collectionToFill, maxNumberOfItemsToReturn, sortClauses, selectFilter, relations, prefetchPathToUse, Nothing, 0, 0)
        End Function

        ''' <summary>Fills a collection with the entities matching the filter; with joins the rows are DISTINCT.</summary>
        Public Function PerformGetMultiAction(containingTransaction As ITransaction, collectionToFill As IEntityCollection, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, selectFilter As IPredicate, relationsToWalk As IRelationCollection, prefetchPathToUse As IPrefetchPath, excludedIncludedFields As ExcludeIncludeFieldsList, pageNumber As Integer, pageSize As Integer) As Boolean
            Dim fabrica As IEntityFactory = If(EntityFactoryToUse, If(collectionToFill.EntityFactoryToUse, _fabrica))
            Dim campos As List(Of IEntityFieldCore) = CamposALeer(fabrica.CreateFields(), excludedIncludedFields)
            Dim c As New ConstructorSql()
            Dim blnJoins As Boolean = relationsToWalk IsNot Nothing AndAlso relationsToWalk.Count > 0
            Dim strSql As String = ConstruirSelect(campos, c, selectFilter, relationsToWalk, sortClauses, Nothing, maxNumberOfItemsToReturn, pageNumber, pageSize, blnJoins)
            Dim filas As List(Of Object()) = LeerFilas(containingTransaction, strSql, c)
            Dim leidas As New List(Of IEntity)
            For Each fila As Object() In filas
                Dim e As IEntity = fabrica.Create()
                LlenarEntidad(e, campos, fila)
                If collectionToFill.SuppressClearInGetMulti AndAlso YaEsta(collectionToFill, e) Then Continue For
                collectionToFill.Add(e)
                leidas.Add(e)
            Next
            If prefetchPathToUse IsNot Nothing AndAlso leidas.Count > 0 Then Precargar(containingTransaction, leidas, prefetchPathToUse)
            Return True
        End Function

        Private Shared Function YaEsta(coleccion As IEntityCollection, e As IEntity) As Boolean
            For Each otra As IEntity In coleccion
                If otra.IsNew Then Continue For
                Dim blnIgual As Boolean = True
                For Each f As IEntityField In e.Fields.PrimaryKeyFields
                    If Not Object.Equals(f.CurrentValue, otra.Fields(f.FieldIndex).CurrentValue) Then blnIgual = False : Exit For
                Next
                If blnIgual Then Return True
            Next
            Return False
        End Function

        ''' <summary>Reads the related entities of each root entity along the prefetch path and hands them to the root's navigator.</summary>
        Private Sub Precargar(trans As ITransaction, raices As List(Of IEntity), ruta As IPrefetchPath)
            For Each el As IPrefetchPathElement In ruta
                Dim fabrica As IEntityFactory = el.RetrievalCollection.EntityFactoryToUse
                ' This stub runs one SELECT for each root entity and each path element, filtered
                ' on that root's key values. The real LLBLGen prefetch runs one query per path
                ' node for all the roots together and then matches the fetched entities to their
                ' roots.
                For Each raiz As IEntity In raices
                    Dim filtro As New PredicateExpression()
                    Dim relaciones As IRelationCollection = Nothing
                    Dim rel As IEntityRelation = el.Relation
                    Dim blnValida As Boolean = True
                    If el.TypeOfRelation = RelationType.ManyToMany AndAlso el.FilterRelations IsNot Nothing AndAlso el.FilterRelations.Count > 0 Then
                        relaciones = el.FilterRelations
                        Dim strAlias As String = DirectCast(relaciones(0), IEntityRelation).AliasStartEntity
                        For Each pk As IEntityField In raiz.Fields.PrimaryKeyFields
                            filtro.Add(New FieldCompareValuePredicate(pk, ComparisonOperator.Equal, pk.CurrentValue, strAlias))
                        Next
                    Else
                        For i As Integer = 0 To rel.AmountFields - 1
                            Dim destino As IEntityFieldCore = If(rel.StartEntityIsPkSide, rel.GetFKEntityFieldCore(i), rel.GetPKEntityFieldCore(i))
                            Dim origen As IEntityFieldCore = If(rel.StartEntityIsPkSide, rel.GetPKEntityFieldCore(i), rel.GetFKEntityFieldCore(i))
                            Dim valor As Object = raiz.Fields(origen.Name).CurrentValue
                            If valor Is Nothing Then blnValida = False
                            Dim campoDestino As IEntityField = DirectCast(destino.Clone(), IEntityField)
                            campoDestino.ObjectAlias = String.Empty
                            filtro.Add(New FieldCompareValuePredicate(campoDestino, ComparisonOperator.Equal, valor))
                        Next
                    End If
                    If Not blnValida Then Continue For
                    If el.Filter IsNot Nothing Then filtro.AddWithAnd(el.Filter)
                    Dim coleccion As IEntityCollection = fabrica.CreateEntityCollection()
                    coleccion.EntityFactoryToUse = fabrica
                    Dim fabricaAnterior As IEntityFactory = EntityFactoryToUse
                    EntityFactoryToUse = fabrica
                    Try
                        PerformGetMultiAction(trans, coleccion, el.MaxAmountOfItemsToReturn, el.Sorter, filtro, relaciones, If(el.SubPath IsNot Nothing AndAlso el.SubPath.Count > 0, el.SubPath, Nothing), Nothing, 0, 0)
                    Finally
                        EntityFactoryToUse = fabricaAnterior
                    End Try
                    For Each relacionada As IEntity In New ArrayList(coleccion)
                        raiz.SetRelatedEntityProperty(el.PropertyName, relacionada)
                    Next
                Next
            Next
        End Sub
#End Region

#Region "Proyecciones"
        Private Shared Sub LlenarTabla(tabla As DataTable, campos As IList(Of IEntityFieldCore), filas As List(Of Object()))
            If tabla.Columns.Count = 0 Then
                For Each f As IEntityFieldCore In campos
                    Dim t As Type = If(f.AggregateFunctionToApply = AggregateFunction.Count OrElse f.AggregateFunctionToApply = AggregateFunction.CountDistinct OrElse f.AggregateFunctionToApply = AggregateFunction.CountRow, GetType(Integer), f.DataType)
                    t = If(Nullable.GetUnderlyingType(t), t)
                    If tabla.Columns.Contains(f.Alias) Then Continue For
                    tabla.Columns.Add(f.Alias, t)
                Next
            End If
            Dim indices(campos.Count - 1) As Integer
            For i As Integer = 0 To campos.Count - 1
                indices(i) = tabla.Columns.IndexOf(campos(i).Alias)
            Next
            tabla.BeginLoadData()
            Try
                For Each fila As Object() In filas
                    Dim valores(tabla.Columns.Count - 1) As Object
                    For k As Integer = 0 To valores.Length - 1
                        valores(k) = DBNull.Value
                    Next
                    For i As Integer = 0 To campos.Count - 1
                        If indices(i) < 0 Then Continue For
                        valores(indices(i)) = If(ConvertirValor(fila(i), tabla.Columns(indices(i)).DataType), DBNull.Value)
                    Next
                    tabla.LoadDataRow(valores, True)
                Next
            Finally
                tabla.EndLoadData()
            End Try
        End Sub

        Private Shared Function Lista(campos As IEntityFields) As List(Of IEntityFieldCore)
            Dim l As New List(Of IEntityFieldCore)
            For i As Integer = 0 To campos.Count - 1
                l.Add(campos(i))
            Next
            Return l
        End Function

        ''' <summary>The entity's rows as a DataTable (one column per field).</summary>
        Public Function PerformGetMultiAsDataTableAction(maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, selectFilter As IPredicate, relations As IRelationCollection, pageNumber As Integer, pageSize As Integer) As DataTable
            Dim campos As List(Of IEntityFieldCore) = Lista(CamposDeEntidad())
            Dim tabla As New DataTable(_nombreEntidad)
            Dim c As New ConstructorSql()
            Dim strSql As String = ConstruirSelect(campos, c, selectFilter, relations, sortClauses, Nothing, maxNumberOfItemsToReturn, pageNumber, pageSize, relations IsNot Nothing AndAlso relations.Count > 0)
            LlenarTabla(tabla, campos, LeerFilas(Nothing, strSql, c))
            Return tabla
        End Function

        ''' <summary>A projection (typed list / typed view / resultset fields) into a DataTable.</summary>
        Public Function PerformGetMultiAsDataTableAction(fieldsToReturn As IEntityFields, tableToFill As DataTable, maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, selectFilter As IPredicate, relations As IRelationCollection, allowDuplicates As Boolean, groupByClause As IGroupByCollection, transactionToUse As ITransaction, pageNumber As Integer, pageSize As Integer) As Boolean
            Dim campos As List(Of IEntityFieldCore) = Lista(fieldsToReturn)
            Dim c As New ConstructorSql()
            Dim strSql As String = ConstruirSelect(campos, c, selectFilter, relations, sortClauses, groupByClause, maxNumberOfItemsToReturn, pageNumber, pageSize, Not allowDuplicates)
            LlenarTabla(tableToFill, campos, LeerFilas(transactionToUse, strSql, c))
            Return True
        End Function

        ''' <summary>Number of rows (of the entity, or of the projection) matching the filter.</summary>
        Public Function GetDbCount(fieldsToReturn As IEntityFields, containingTransaction As ITransaction, selectFilter As IPredicate, relations As IRelationCollection, groupByClause As IGroupByCollection, allowDuplicates As Boolean) As Integer
            Dim campos As List(Of IEntityFieldCore) = Lista(If(fieldsToReturn, CamposDeEntidad()))
            Dim c As New ConstructorSql()
            Dim strSql As String = "SELECT COUNT(*) FROM (" & ConstruirSelect(campos, c, selectFilter, relations, Nothing, groupByClause, 0, 0, 0, Not allowDuplicates) & ") AS [TablaContada]"
            Return Convert.ToInt32(Ejecutar(containingTransaction, strSql, c, Function(cmd) cmd.ExecuteScalar()), CultureInfo.InvariantCulture)
        End Function
        Public Function GetDbCount(fieldsToReturn As IEntityFields, containingTransaction As ITransaction, selectFilter As IPredicate, relations As IRelationCollection, groupByClause As IGroupByCollection) As Integer
            Return GetDbCount(fieldsToReturn, containingTransaction, selectFilter, relations, groupByClause, True)
        End Function

        ''' <summary>One aggregate (or plain) value of the first field over the rows matching the filter.</summary>
        Public Function GetScalar(fields As IEntityFields, containingTransaction As ITransaction, selectFilter As IPredicate, relations As IRelationCollection, groupByClause As IGroupByCollection) As Object
            Dim campos As List(Of IEntityFieldCore) = Lista(fields)
            Dim c As New ConstructorSql()
            Dim strSql As String = ConstruirSelect(campos, c, selectFilter, relations, Nothing, groupByClause, 1, 0, 0, False)
            Dim valor As Object = Ejecutar(containingTransaction, strSql, c, Function(cmd) cmd.ExecuteScalar())
            If valor Is Nothing OrElse valor Is DBNull.Value Then Return DBNull.Value
            Select Case campos(0).AggregateFunctionToApply
                Case AggregateFunction.Count, AggregateFunction.CountDistinct, AggregateFunction.CountRow
                    Return Convert.ToInt32(valor, CultureInfo.InvariantCulture)
                Case AggregateFunction.Avg, AggregateFunction.AvgDistinct
                    If campos(0).DataType Is GetType(Integer) OrElse campos(0).DataType Is GetType(Long) OrElse campos(0).DataType Is GetType(Short) Then Return ConvertirValor(Math.Truncate(Convert.ToDecimal(valor, CultureInfo.InvariantCulture)), campos(0).DataType)
            End Select
            Return ConvertirValor(valor, campos(0).DataType)
        End Function
#End Region

#Region "Escritura"
        ''' <summary>INSERT of the changed fields; the identity field gets LAST_INSERT_ID().</summary>
        Public Function AddNew(fieldsToInsert As IEntityFields, containingTransaction As ITransaction) As Boolean Implements IDao.AddNew
            Dim c As New ConstructorSql()
            Dim columnas As New List(Of String), valores As New List(Of String)
            Dim identidad As IEntityField = Nothing
            For i As Integer = 0 To fieldsToInsert.Count - 1
                Dim f As IEntityField = fieldsToInsert(i)
                If f.PersistenceInfo.IsIdentity Then
                    identidad = f
                ElseIf f.IsChanged Then
                    columnas.Add(ConstructorSql.Nombre(f.PersistenceInfo.SourceColumnName))
                    valores.Add(c.Parametro(f.CurrentValue))
                End If
            Next
            Dim strSql As String = "INSERT INTO " & ConstructorSql.Nombre(fieldsToInsert(0).PersistenceInfo.SourceObjectName) & " (" & String.Join(", ", columnas) & ") VALUES (" & String.Join(", ", valores) & ")"
            Return Ejecutar(containingTransaction, strSql, c,
                Function(cmd)
                    Dim intFilas As Integer = cmd.ExecuteNonQuery()
                    If intFilas > 0 AndAlso identidad IsNot Nothing Then
                        cmd.Parameters.Clear()
                        ' This stub reads the new identity value with a second statement on the
                        ' same command once the INSERT has run. The real SQL Server engine fetches
                        ' SCOPE_IDENTITY() into an output parameter in the same batch as the
                        ' INSERT.
                        cmd.CommandText = "SELECT LAST_INSERT_ID()"
                        identidad.ForcedCurrentValueWrite(ConvertirValor(cmd.ExecuteScalar(), identidad.DataType))
                    End If
                    Return intFilas > 0
                End Function)
        End Function

        Public Function UpdateExisting(fieldsToUpdate As IEntityFields, containingTransaction As ITransaction) As Boolean Implements IDao.UpdateExisting
            Return UpdateExisting(fieldsToUpdate, containingTransaction, Nothing)
        End Function

        ''' <summary>UPDATE of the changed fields of one row, by its primary key (and the restriction).</summary>
        Public Function UpdateExisting(fieldsToUpdate As IEntityFields, containingTransaction As ITransaction, updateRestriction As IPredicate) As Boolean Implements IDao.UpdateExisting
            Dim c As New ConstructorSql()
            Dim lstAsignaciones As List(Of String) = Asignaciones(fieldsToUpdate, c)
            If lstAsignaciones.Count = 0 Then Return True
            Dim strSql As String = "UPDATE " & ConstructorSql.Nombre(fieldsToUpdate(0).PersistenceInfo.SourceObjectName) & " SET " & String.Join(", ", lstAsignaciones) & " WHERE " & ClavePrimaria(fieldsToUpdate, c)
            If updateRestriction IsNot Nothing Then
                Dim strRestriccion As String = c.Predicado(updateRestriction)
                If strRestriccion <> "" Then strSql &= " AND (" & strRestriccion & ")"
            End If
            Return Ejecutar(containingTransaction, strSql, c, Function(cmd) cmd.ExecuteNonQuery()) > 0
        End Function

        Private Shared Function Asignaciones(campos As IEntityFields, c As ConstructorSql) As List(Of String)
            Dim lista As New List(Of String)
            For i As Integer = 0 To campos.Count - 1
                Dim f As IEntityField = campos(i)
                If f.IsChanged AndAlso Not f.PersistenceInfo.IsIdentity Then lista.Add(ConstructorSql.Campo(f) & " = " & c.Parametro(f.CurrentValue))
            Next
            Return lista
        End Function

        Public Function DeleteExisting(fieldsToDelete As IEntityFields, containingTransaction As ITransaction) As Boolean Implements IDao.DeleteExisting
            Return DeleteExisting(fieldsToDelete, containingTransaction, Nothing)
        End Function

        ''' <summary>DELETE of one row by its primary key (and the restriction).</summary>
        Public Function DeleteExisting(fieldsToDelete As IEntityFields, containingTransaction As ITransaction, deleteRestriction As IPredicate) As Boolean Implements IDao.DeleteExisting
            Dim c As New ConstructorSql()
            Dim strSql As String = "DELETE FROM " & ConstructorSql.Nombre(fieldsToDelete(0).PersistenceInfo.SourceObjectName) & " WHERE " & ClavePrimaria(fieldsToDelete, c)
            If deleteRestriction IsNot Nothing Then
                Dim strRestriccion As String = c.Predicado(deleteRestriction)
                If strRestriccion <> "" Then strSql &= " AND (" & strRestriccion & ")"
            End If
            Return Ejecutar(containingTransaction, strSql, c, Function(cmd) cmd.ExecuteNonQuery()) > 0
        End Function

        Public Function DeleteMulti(containingTransaction As ITransaction, deleteFilter As IPredicate) As Integer
            Return DeleteMulti(containingTransaction, deleteFilter, Nothing)
        End Function

        ''' <summary>DELETE of every row matching the filter (through the joins when given).</summary>
        Public Function DeleteMulti(containingTransaction As ITransaction, deleteFilter As IPredicate, relations As IRelationCollection) As Integer
            Dim campos As IEntityFields = CamposDeEntidad()
            Dim c As New ConstructorSql()
            Dim strTabla As String = ConstructorSql.Nombre(campos(0).PersistenceInfo.SourceObjectName)
            Dim strSql As String
            If relations IsNot Nothing AndAlso relations.Count > 0 Then
                strSql = "DELETE " & strTabla & " FROM " & Desde(campos(0), relations) & Donde(c, deleteFilter)
            Else
                strSql = "DELETE FROM " & strTabla & Donde(c, deleteFilter)
            End If
            Return Ejecutar(containingTransaction, strSql, c, Function(cmd) cmd.ExecuteNonQuery())
        End Function

        Public Function UpdateMulti(entityWithNewValues As IEntity, containingTransaction As ITransaction, updateFilter As IPredicate) As Integer
            Return UpdateMulti(entityWithNewValues, containingTransaction, updateFilter, Nothing)
        End Function

        ''' <summary>UPDATE of every row matching the filter with the changed fields of entityWithNewValues.</summary>
        Public Function UpdateMulti(entityWithNewValues As IEntity, containingTransaction As ITransaction, updateFilter As IPredicate, relations As IRelationCollection) As Integer
            Dim c As New ConstructorSql()
            Dim lstAsignaciones As List(Of String) = Asignaciones(entityWithNewValues.Fields, c)
            If lstAsignaciones.Count = 0 Then Return 0
            Dim strSql As String = "UPDATE " & Desde(entityWithNewValues.Fields(0), relations) & " SET " & String.Join(", ", lstAsignaciones) & Donde(c, updateFilter)
            Return Ejecutar(containingTransaction, strSql, c, Function(cmd) cmd.ExecuteNonQuery())
        End Function
#End Region

    End Class

#Region "Vistas tipadas"
    Public Interface ITypedView
        Function Fill() As Boolean
        Function Fill(maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression) As Boolean
        Function Fill(maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, allowDuplicates As Boolean) As Boolean
        Function Fill(maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, allowDuplicates As Boolean, selectFilter As IPredicate) As Boolean
        Function Fill(maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, allowDuplicates As Boolean, selectFilter As IPredicate, transactionToUse As ITransaction) As Boolean
        Function Fill(maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, allowDuplicates As Boolean, selectFilter As IPredicate, transactionToUse As ITransaction, groupByClause As IGroupByCollection) As Boolean
        Function Fill(maxNumberOfItemsToReturn As Long, sortClauses As ISortExpression, allowDuplicates As Boolean, selectFilter As IPredicate, transactionToUse As ITransaction, groupByClause As IGroupByCollection, pageNumber As Integer, pageSize As Integer) As Boolean
        Function GetFields() As IEntityFields
        Function GetDbCount() As Integer
        Function GetDbCount(allowDuplicates As Boolean) As Integer
        Function GetDbCount(allowDuplicates As Boolean, filter As IPredicateExpression) As Integer
        Function GetDbCount(allowDuplicates As Boolean, filter As IPredicateExpression, groupByClause As GroupByCollection) As Integer
    End Interface

    ''' <summary>Base of the generated typed views: a DataTable with the view's columns.</summary>
    <Serializable()>
    Public MustInherit Class TypedViewBase(Of TRow As DataRow)
        Inherits DataTable
        Implements IEnumerable(Of TRow)
        ''' <summary>The rows, typed (the callers walk a typed view with For Each).</summary>
        Public Function GetEnumerator() As IEnumerator(Of TRow) Implements IEnumerable(Of TRow).GetEnumerator
            Return Rows.Cast(Of TRow)().GetEnumerator()
        End Function
        Private Function GetEnumeratorSinTipo() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
        Protected Sub New()
        End Sub
        Protected Sub New(tableName As String)
            MyBase.New(tableName)
        End Sub
        Protected Sub New(info As SerializationInfo, context As StreamingContext)
            MyBase.New(info, context)
        End Sub
        Protected Overridable Sub InitClass()
        End Sub
        Protected Overridable Sub OnInitialized()
        End Sub
    End Class
#End Region

#Region "Creador de elementos"
    Public Interface IElementCreator
        Function GetFactory(entityTypeValue As Integer) As IEntityFactory
        Function GetFactory(typeOfEntity As Type) As IEntityFactory
        Function CreateResultsetFields(numberOfFields As Integer) As IEntityFields
        Function GetTypedListDao() As IDao
    End Interface

    Public MustInherit Class ElementCreatorBase
        Public MustOverride Function CreateDynamicRelation(leftOperand As DerivedTableDefinition) As IDynamicRelation
        Public MustOverride Function CreateDynamicRelation(leftOperand As DerivedTableDefinition, joinType As JoinHint, rightOperand As DerivedTableDefinition, onClause As IPredicate) As IDynamicRelation
        Public MustOverride Function CreateDynamicRelation(leftOperand As DerivedTableDefinition, joinType As JoinHint, rightOperandEntityName As String, aliasRightOperand As String, onClause As IPredicate) As IDynamicRelation
        Public MustOverride Function CreateDynamicRelation(leftOperandEntityName As String, joinType As JoinHint, rightOperandEntityName As String, aliasLeftOperand As String, aliasRightOperand As String, onClause As IPredicate) As IDynamicRelation
        Public MustOverride Function ObtainInheritanceInfoProviderInstance() As IInheritanceInfoProvider
        Protected MustOverride Function GetFactoryImpl(entityTypeValue As Integer) As IEntityFactoryCore
        Protected MustOverride Function GetFactoryImpl(typeOfEntity As Type) As IEntityFactoryCore
    End Class
#End Region

End Namespace

Namespace SD.LLBLGen.Pro.DQE.SqlServer

    ''' <summary>Query engine for the database stand-in (MariaDB, sql_mode MSSQL).</summary>
    Public Class DynamicQueryEngine
        Inherits SD.LLBLGen.Pro.ORMSupportClasses.DynamicQueryEngineBase

        ''' <summary>[catalog].[schema].[spName] as it is called here: spName alone (the connection names the catalog).</summary>
        Public Shared Function GetNewStoredProcedureName(currentName As String) As String
            Dim strNombre As String = currentName.Trim()
            Dim intPunto As Integer = strNombre.LastIndexOf("].[", StringComparison.Ordinal)
            If intPunto >= 0 Then
                strNombre = strNombre.Substring(intPunto + 2)
            ElseIf strNombre.Contains(".") Then
                strNombre = strNombre.Substring(strNombre.LastIndexOf("."c) + 1)
            End If
            Return strNombre.Trim("["c, "]"c)
        End Function
    End Class

End Namespace
