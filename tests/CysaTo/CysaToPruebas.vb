' Exercises the generated data layer against a freshly built catalog. Two shared builders return
' unsaved Empresa and Entidad rows with the needed fields filled in. The facts save those rows and
' read them back by key. They also query across the Entidad–Empresa relation, update and delete a
' row, roll back a transaction and call a retrieval procedure. The catalog is rebuilt for each
' fact and the class is in the DALNENIA collection, so rows from one fact are not seen by another.
Imports CysaTo
Imports CysaTo.CollectionClasses
Imports CysaTo.EntityClasses
Imports CysaTo.HelperClasses
Imports CysaTo.StoredProcedureCallerClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports Xunit

''' <summary>
''' The generated data layer (CysaTo) on a new catalog: save and fetch, queries, update and delete,
''' transactions and a stored procedure.
''' </summary>
<Collection("DALNENIA")>
Public Class CysaToPruebas

    ''' <summary>
    ''' Runs before each fact, so every fact starts on an empty, freshly scripted catalog.
    ''' </summary>
    Public Sub New()
        CatalogoNuevo()
    End Sub

    ''' <summary>
    ''' Returns the company unsaved, and the caller decides when to save it. Idempresa is only
    ''' filled in by Save.
    ''' </summary>
    Private Shared Function EmpresaNueva(ByVal strNombre As String) As EmpresaEntity
        Dim objEmpresa As New EmpresaEntity()

        objEmpresa.NombreEmpresa = strNombre
        objEmpresa.Nifempresa = "B00000000"
        objEmpresa.FechaPeriodoInicialEmpresa = New Date(2026, 1, 1)
        objEmpresa.EsActivoEmpresa = True
        objEmpresa.PeriodosHistoricosEmpresa = 1
        objEmpresa.PeriodosEnEstudioEmpresa = 1
        objEmpresa.MonedaEmpresa = "EUR"
        objEmpresa.ParametrizacionEmpresa = 0
        objEmpresa.NotasEmpresa = String.Empty
        objEmpresa.TiempoUltimoControlPeriodoEmpresa = New Date(2026, 1, 1)
        Return objEmpresa
    End Function

    ''' <summary>
    ''' intIDEmpresa must be the key of a company that is already saved. intTipo is passed straight
    ''' to IdentidadTipo.
    ''' </summary>
    Private Shared Function EntidadNueva(ByVal intIDEmpresa As Integer, ByVal intTipo As Integer, ByVal strNombre As String, ByVal dblSaldo As Double) As EntidadEntity
        Dim objEntidad As New EntidadEntity()

        objEntidad.Idempresa = intIDEmpresa
        objEntidad.IdentidadTipo = intTipo
        objEntidad.SecuenciaEntidad = 1
        objEntidad.NombreEntidad = strNombre
        objEntidad.FechaInicialEntidad = New Date(2026, 1, 1)
        objEntidad.SaldoInicialEntidad = dblSaldo
        objEntidad.EsPrimariaEntidad = True
        objEntidad.EsActivoEntidad = True
        objEntidad.NotasEntidad = String.Empty
        Return objEntidad
    End Function

    <Fact>
    Public Sub Entidades_GuardarLeerConsultarEditarYEliminar()
        Dim objEmpresa As EmpresaEntity = EmpresaNueva("Empresa Uno")
        Assert.True(objEmpresa.Save())
        ' A key above zero shows that Save filled in the generated identity.
        Assert.True(objEmpresa.Idempresa > 0)
        ' The constructor that takes a key fetches the row, so this reads the stored name and not
        ' the in-memory object.
        Assert.Equal("Empresa Uno", New EmpresaEntity(objEmpresa.Idempresa).NombreEmpresa)

        Assert.True(EntidadNueva(objEmpresa.Idempresa, 1, "Banco A", 100).Save())
        Assert.True(EntidadNueva(objEmpresa.Idempresa, 2, "Caja B", 50).Save())
        ' A second company whose name the filter below must leave out.
        Assert.True(EmpresaNueva("Empresa Dos").Save())

        ' Predicate across the relation to Empresa, sorted by name descending.
        Dim colEntidades As New EntidadCollection()
        ' The filter uses a field of Empresa, so the query has to join Entidad to Empresa through
        ' the relation added below.
        Dim filtro As New PredicateExpression(EmpresaFields.NombreEmpresa = "Empresa Uno")
        ' Both entities pass this test (100 and 50 are above 10), so only the company name narrows
        ' the result.
        filtro.AddWithAnd(EntidadFields.SaldoInicialEntidad > 10)
        Dim relaciones As New RelationCollection()
        relaciones.Add(EntidadEntity.Relations.EmpresaEntityUsingIdempresa)
        ' The 0 asks for no row limit. Sorting by name descending puts "Caja B" ahead of "Banco
        ' A".
        colEntidades.GetMulti(filtro, 0, New SortExpression(EntidadFields.NombreEntidad Or SortOperator.Descending), relaciones)
        Assert.Equal({"Caja B", "Banco A"}, colEntidades.Cast(Of EntidadEntity).Select(Function(e) e.NombreEntidad).ToArray())

        ' Update and delete.
        Dim objCaja As EntidadEntity = colEntidades(0)
        ' After the descending sort, item 0 is "Caja B".
        objCaja.NombreEntidad = "Caja C"
        Assert.True(objCaja.Save())
        Assert.Equal("Caja C", New EntidadEntity(objCaja.Identidad).NombreEntidad)
        Assert.True(objCaja.Delete())
        ' Fetching a deleted key finds no row, so the entity stays IsNew.
        Assert.True(New EntidadEntity(objCaja.Identidad).IsNew)
    End Sub

    <Fact>
    Public Sub Transaccion_DeshechaNoDejaNada()
        ' ReadCommitted transaction; an entity saves inside it only if it is added to it first.
        Dim objTransaccion As New Transaction(IsolationLevel.ReadCommitted, "Prueba")
        Dim objEmpresa As EmpresaEntity = EmpresaNueva("Empresa Deshecha")

        ' The company must be added before Save, or its insert would run outside the transaction.
        objTransaccion.Add(objEmpresa)
        Assert.True(objEmpresa.Save())
        ' The rollback undoes the insert, even though Save returned True.
        objTransaccion.Rollback()
        objTransaccion.Dispose()

        ' The count is read from the database, so zero shows that nothing was left behind.
        Assert.Equal(0, New EmpresaCollection().GetDbCount(EmpresaFields.NombreEmpresa = "Empresa Deshecha"))
    End Sub

    <Fact>
    Public Sub ProcedimientoDeLectura_DevuelveLasEntidadesDelTipo()
        Dim objEmpresa As EmpresaEntity = EmpresaNueva("Empresa Tres")
        Assert.True(objEmpresa.Save())
        Assert.True(EntidadNueva(objEmpresa.Idempresa, 1, "Banco A", 100).Save())
        Assert.True(EntidadNueva(objEmpresa.Idempresa, 2, "Caja B", 50).Save())

        ' Of the two entities, only "Banco A" was saved with type 1, the type passed here, and the
        ' fact expects one row.
        Dim dtEntidades As DataTable = RetrievalProcedures.SpObtenerEntidadesPorFecha(objEmpresa.Idempresa, 1, New Date(2026, 2, 1), True)

        Assert.Equal(1, dtEntidades.Rows.Count)
    End Sub

End Class
