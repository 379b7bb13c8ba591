' Round-trips a company through an export file and back into the catalogue as a new company, and
' checks that reading a file that is not an export fails with its message. Each test instance
' first makes sure the GestionTesoreria catalogue exists and connects its first user, whose id
' both the export setup and the import use. CrearEmpresa builds the source company through the
' program's Soporte* calls, each record after the ones whose ids it needs. The round-trip test
' then exports, reads the file into an EspejoEmpresa, renames it, imports it, and compares the new
' company with the original. The xUnit collection attribute makes these tests run one at a time
' with the other classes that share the same collection name.
Imports System.IO
Imports System.Linq
Imports CysaTo.EntityClasses
Imports DalvoLio
Imports GTAccesoCapaDatosSoporte
Imports GTExportarImportar
Imports MitaVo
Imports Xunit

''' <summary>
''' EmpresaExportar escribe una empresa a un archivo .emx y EmpresaImportar la lee y
''' la crea como empresa nueva, sobre el catálogo GestiónTesoreria creado como lo crea el programa.
''' </summary>
<Collection("DALNENIA")>
Public Class GTExportarImportarPruebas

    ''' <summary>
    ''' Id of the connected user, read once in the constructor; CrearEmpresa links it to the company
    ''' and the import receives it as the only administrator.
    ''' </summary>
    Private ReadOnly _intIDUsuario As Integer

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this setup runs before every test; BBDDCrear
    ''' tells through blnYaExiste whether the catalogue was already there, and only a catalogue it
    ''' has just created gets its tables from SoporteBBDDCrearYActualizar.
    ''' </summary>
    Public Sub New()
        Dim blnYaExiste As Boolean
        Dim strMsjErr As String = String.Empty

        SQLExpressAyuda.Producto = SQLExpressAyuda.enProducto.GestionTesoreria
        ' Each setup step passes strMsjErr as the assertion message, so a failure shows the
        ' program's own error text.
        Assert.True(SQLExpressAyuda.BBDDCrear(blnYaExiste, strMsjErr), strMsjErr)
        If Not blnYaExiste Then
            Assert.True(SoporteBBDDCrearYActualizar.BBDDCrear(strMsjErr), strMsjErr)
        End If

        ' El primer usuario del catálogo (ADM) es el usuario conectado que firma los logs.
        AlroVio.SistemaPreferencias.UsuarioConectado.LlevarUsuario(SoporteLogin.ObtenerUsuariosParaNombreOInicial("ADM")(0))
        ' Read back from the connected user after LlevarUsuario, so the id is the stored one
        ' rather than an assumed value.
        _intIDUsuario = AlroVio.SistemaPreferencias.UsuarioConectado.Usuario.Idusuario
    End Sub

#Region " Ayudas "

    ''' <summary>
    ''' Crea con los Soporte* del programa una empresa con grupo, campos de usuario, un cliente, un
    ''' proveedor, un banco y una caja, una alarma, un concepto, un día no laborable, un plan y dos
    ''' apuntes. Devuelve su id.
    ''' </summary>
    Private Function CrearEmpresa(ByVal strNombre As String) As Integer
        ' One date shared by the entities, the plan and both entries.
        Dim dtFecha As New Date(2026, 1, 15)
        ' ParametrizacionEmpresa is a flag set combined with Or, here switching on entries,
        ' clients and planning for the company.
        Dim empresa As New EmpresaEntity With {.NombreEmpresa = strNombre, .Nifempresa = "B12345678", .FechaPeriodoInicialEmpresa = New Date(2026, 1, 1),
                                               .EsActivoEmpresa = True, .PeriodosHistoricosEmpresa = 1, .PeriodosEnEstudioEmpresa = 1, .MonedaEmpresa = "EUR",
                                               .ParametrizacionEmpresa = parametrosEmpresa.UsaApunte Or parametrosEmpresa.UsaCliente Or parametrosEmpresa.UsaPlanificacion,
                                               .NotasEmpresa = String.Empty, .TiempoUltimoControlPeriodoEmpresa = dtFecha}
        Dim grupo As New GrupoEmpresaEntity With {.NombreGrupoEmpresa = "Grupo " & strNombre, .NotasGrupoEmpresa = String.Empty}
        Dim campoCliente As New UsuarioCamposClienteMasterEntity With {.NombreUsuarioCamposClienteMaster = "Zona", .NotasUsuarioCamposClienteMaster = String.Empty}
        Dim cliente As New ClienteEntity With {.CodigoCliente = "C1", .NombreCliente = "Cliente Uno", .Nifcliente = "A1", .NotasCliente = String.Empty, .CuentaCliente = "430"}
        Dim proveedor As New ProveedorEntity With {.CodigoProveedor = "P1", .NombreProveedor = "Proveedor Uno", .Nifproveedor = "A2", .NotasProveedor = String.Empty, .CuentaProveedor = "400"}
        ' The bank starts at 1000 and the cash box at 50; the test later compares these as
        ' "Banco|1000" and "Caja|50" in both companies.
        Dim banco As New EntidadEntity With {.IdentidadTipo = enDBEntidadTipo.Banco, .SecuenciaEntidad = 1, .NombreEntidad = "Banco", .FechaInicialEntidad = dtFecha,
                                             .SaldoInicialEntidad = 1000, .EsPrimariaEntidad = True, .EsActivoEntidad = True, .NotasEntidad = String.Empty}
        Dim caja As New EntidadEntity With {.IdentidadTipo = enDBEntidadTipo.Caja, .SecuenciaEntidad = 2, .NombreEntidad = "Caja", .FechaInicialEntidad = dtFecha,
                                            .SaldoInicialEntidad = 50, .EsPrimariaEntidad = False, .EsActivoEntidad = True, .NotasEntidad = String.Empty}
        Dim alarma As New AlarmaEntity With {.IdalarmaIcon = 1, .IdalarmaTipo = enDBAlarmaTipo.DefinidoManualmente, .IdalarmaGrupo = 1, .NombreAlarma = "Saldo bajo",
                                             .NivelAlarma = 100, .NotasAlarma = String.Empty}
        Dim conceptoGrupo As New ConceptoGrupoEntity With {.NombreConceptoGrupo = "Ventas", .NotasConceptoGrupo = String.Empty}
        Dim concepto As New ConceptoEntity With {.NombreConcepto = "Cuota", .NotasConcepto = String.Empty, .EsActivoConcepto = True}
        ' The plan has a single entry for the same amount as the entry passed to AgregarPlan
        ' below.
        Dim plan As New PlanEntity With {.IdapunteTipo = enDBApunteTipo.Cobro, .IdplanFrecuenciaTipo = 1, .ConceptoPlan = "Cuota", .NroApuntesPlan = 1,
                                         .FechaInicialPlan = dtFecha, .FechaUltimoPlan = dtFecha, .PeriodicosIndefinidosPlan = False, .SaldoDefaultPlan = 123.45,
                                         .FacturaApuntePlan = String.Empty, .PorcentajePlan = 0,
                                         .NotasPlan = String.Empty}

        ' The user link is attached before the company is added, so the new company already
        ' belongs to the connected user.
        empresa.GetMultiEmpresaUsuario(False).AddNew.Idusuario = _intIDUsuario
        ' The group is added before the link that reads its IdgrupoEmpresa, which is only known
        ' after this call.
        SoporteEmpresas.AgregarEmpresaGrupo(grupo)
        empresa.GetMultiGrupoEmpresaEmpresa(False).AddNew.IdgrupoEmpresa = grupo.IdgrupoEmpresa
        SoporteEmpresas.AgregarEmpresa(empresa)

        ' Los campos de usuario de empresa son de todas las empresas: uno solo con este nombre.
        If Not SoporteCamposDeUsuarios.ObtenerCamposDeUsuariosEmpresa(True).Cast(Of UsuarioCamposEmpresaMasterEntity).Any(Function(c) c.NombreUsuarioCamposEmpresaMaster = "Sector") Then
            SoporteCamposDeUsuarios.AgregarCampoDeUsuarionEmpresa(New UsuarioCamposEmpresaMasterEntity With {.NombreUsuarioCamposEmpresaMaster = "Sector", .NotasUsuarioCamposEmpresaMaster = String.Empty})
        End If
        ' Client user fields belong to one company, so this needs the saved Idempresa, and it must
        ' run before the client reads IdusuarioCamposClienteMaster from it.
        SoporteCamposDeUsuarios.AgregarCampoDeUsuarionCliente(empresa.Idempresa, campoCliente)

        With cliente.GetMultiUsuarioCamposClienteMasterCliente(False).AddNew
            .IdusuarioCamposClienteMaster = campoCliente.IdusuarioCamposClienteMaster
            .ValorUsuarioCamposClienteMasterCliente = "Norte"
        End With
        SoporteClientes.AgregarCliente(empresa.Idempresa, cliente)
        SoporteProveedores.AgregarProveedor(empresa.Idempresa, proveedor)
        SoporteEntidades.AgregarEntidad(empresa.Idempresa, banco)
        SoporteEntidades.AgregarEntidad(empresa.Idempresa, caja)

        ' The alarm is tied to the bank, so the bank has to be saved first for Identidad to be
        ' set.
        alarma.GetMultiAlarmaEntidad(False).AddNew.Identidad = banco.Identidad
        SoporteAlarmas.AgregarAlarma(empresa.Idempresa, alarma)

        ' The concept group takes the company id, and the concept then takes the group id that
        ' AgregarConceptoGrupo assigns.
        conceptoGrupo.Idempresa = empresa.Idempresa
        SoporteConceptos.AgregarConceptoGrupo(conceptoGrupo)
        concepto.IdconceptoGrupo = conceptoGrupo.IdconceptoGrupo
        concepto.GetMultiConceptoApunteTipo(False).AddNew.IdapunteTipo = enDBApunteTipo.Cobro
        SoporteConceptos.AgregarConcepto(concepto)

        SoporteDiaNoLaborable.AgregarDiaNoLaborable(empresa.Idempresa, New DiaNoLaborableMasterEntity With {.NombreDiaNoLaborableMaster = "Reyes",
                                                    .FechaInicioDiaNoLaborableMaster = New Date(2026, 1, 6), .FechaUltimoDiaNoLaborableMaster = New Date(2026, 1, 6),
                                                    .NotasDiaNoLaborableMaster = String.Empty})

        ' The plan needs the saved ids of the bank and the client created above.
        plan.IdentidadDestino = banco.Identidad
        plan.Idcliente = cliente.Idcliente
        ' The dictionary key 1 matches NroVezPlanApunte = 1 of its single entry; the ApunteCambiar
        ' dictionary is passed empty.
        SoportePlanificaciones.AgregarPlan(plan, New Dictionary(Of Integer, ApunteEntity) From {{1, New ApunteEntity With {
                                                .IdapunteTipo = enDBApunteTipo.Cobro, .IdentidadDestino = banco.Identidad, .IdapunteEstatus = enDBApunteEstatus.Pendiente,
                                                .Idcliente = cliente.Idcliente, .ConceptoApunte = "Cuota", .SaldoApunte = 123.45, .FacturaApunte = "F-1",
                                                .FechaApunte = dtFecha, .NotasApunte = String.Empty, .NroVezPlanApunte = 1, .EsCambiarSaldoApunte = False}}},
                                           New Dictionary(Of Integer, ApunteCambiar), empresa.Idempresa)
        ' A second, applied entry, a payment from the cash box to the supplier, so the company has
        ' two amounts, 67.89 and 123.45, which the round-trip test compares.
        SoporteApunte.AgregarApunte(New ApunteEntity With {.IdapunteTipo = enDBApunteTipo.Pago, .IdentidadDestino = caja.Identidad,
                                    .IdapunteEstatus = enDBApunteEstatus.Aplicado, .Idproveedor = proveedor.Idproveedor, .ConceptoApunte = "Compra",
                                    .SaldoApunte = 67.89, .FacturaApunte = "P-7", .FechaApunte = dtFecha, .NotasApunte = String.Empty, .EsCambiarSaldoApunte = False}, empresa.Idempresa)

        Return empresa.Idempresa
    End Function

#End Region

    <Fact>
    Public Sub ExportarEImportarComoNueva_LaNuevaTieneLosMismosClientesEntidadesYApuntes()
        ' The tick count keeps the file and both company names unique, so repeated runs against
        ' the same catalogue do not collide.
        Dim strSufijo As String = DateTime.Now.Ticks.ToString()
        Dim strArchivo As String = Path.Combine(Path.GetTempPath(), "Empresa" & strSufijo & ".emx")
        ' Filled in by LeerExportarArchivo; the import and the checks after the Try block read it.
        Dim espejoEmpresa As EspejoEmpresa = Nothing
        Dim strMsjErr As String = String.Empty
        Dim empresaOriginal As EmpresaEntity = SoporteEmpresas.ObtenerEmpresa(CrearEmpresa("Exportada " & strSufijo))

        ' The Finally deletes the temporary file even when an assertion inside fails; the
        ' catalogue checks run only after the file is gone.
        Try
            Assert.True(EmpresaExportar.ExportarEmpresa(empresaOriginal.Idempresa, strArchivo, "Copia de prueba", strMsjErr), strMsjErr)

            Assert.True(EmpresaImportar.LeerExportarArchivo(strArchivo, espejoEmpresa, strMsjErr), strMsjErr)
            ' The notes written at export come back unchanged from the file.
            Assert.Equal("Copia de prueba", espejoEmpresa.NotasArchivo)
            ' Como frmEmpresaImportar: el nombre nuevo va al espejo y el usuario conectado queda de administrador.
            espejoEmpresa.Nombre = "Importada " & strSufijo
            ' The renamed mirror is what gets imported, so the new company carries the new name,
            ' not the exported one.
            Assert.True(EmpresaImportar.ImportarEmpresa(-1, New List(Of Integer) From {_intIDUsuario}, True, espejoEmpresa, strMsjErr), strMsjErr)
        Finally
            File.Delete(strArchivo)
        End Try

        ' IDEmpresaNuevo is the id that ImportarEmpresa gave the new company; it must differ from
        ' the original's.
        Dim empresaNueva As EmpresaEntity = SoporteEmpresas.ObtenerEmpresa(espejoEmpresa.IDEmpresaNuevo)
        Assert.Equal("Importada " & strSufijo, empresaNueva.NombreEmpresa)
        Assert.NotEqual(empresaOriginal.Idempresa, empresaNueva.Idempresa)
        ' Clients and entities are compared as "name|NIF" and "name|initial balance" strings in
        ' the order the collections return them, while entry amounts are sorted first, so both
        ' companies give {67.89, 123.45} whatever order the entries are stored in.
        Assert.Equal(empresaOriginal.GetMultiCliente(True).Cast(Of ClienteEntity).Select(Function(c) c.NombreCliente & "|" & c.Nifcliente),
                     empresaNueva.GetMultiCliente(True).Cast(Of ClienteEntity).Select(Function(c) c.NombreCliente & "|" & c.Nifcliente))
        Assert.Equal(empresaOriginal.GetMultiEntidad(True).Cast(Of EntidadEntity).Select(Function(e) e.NombreEntidad & "|" & e.SaldoInicialEntidad),
                     empresaNueva.GetMultiEntidad(True).Cast(Of EntidadEntity).Select(Function(e) e.NombreEntidad & "|" & e.SaldoInicialEntidad))
        Assert.Equal(empresaOriginal.GetMultiApunte(True).Cast(Of ApunteEntity).Select(Function(a) a.SaldoApunte).OrderBy(Function(d) d),
                     empresaNueva.GetMultiApunte(True).Cast(Of ApunteEntity).Select(Function(a) a.SaldoApunte).OrderBy(Function(d) d))
        ' Each count of 1 matches the single group, alarm, plan and non-working day built by
        ' CrearEmpresa.
        Assert.Equal(1, empresaNueva.GetMultiGrupoEmpresaEmpresa(True).Count)
        Assert.Equal(1, empresaNueva.GetMultiAlarma(True).Count)
        Assert.Equal(1, empresaNueva.GetMultiPlan(True).Count)
        Assert.Equal(1, empresaNueva.GetMultiDiaNoLaborableMaster(True).Count)
        ' The only client, with its only user field value, shows that field values are copied
        ' along with the client.
        Assert.Equal("Norte", empresaNueva.GetMultiCliente(True)(0).GetMultiUsuarioCamposClienteMasterCliente(True)(0).ValorUsuarioCamposClienteMasterCliente)
    End Sub

    <Fact>
    Public Sub LeerExportarArchivo_ArchivoQueNoEsUnaExportacion_FallaConSuMensaje()
        ' GetTempFileName creates an empty file, which is then filled with two semicolon-separated
        ' lines that are not an export.
        Dim strArchivo As String = Path.GetTempFileName()
        Dim espejoEmpresa As EspejoEmpresa = Nothing
        Dim strMsjErr As String = String.Empty

        File.WriteAllText(strArchivo, "Nombre;NIF" & Environment.NewLine & "Empresa;B1")
        Try
            ' No message is passed here because failure is the expected result; strMsjErr is
            ' checked below.
            Assert.False(EmpresaImportar.LeerExportarArchivo(strArchivo, espejoEmpresa, strMsjErr))
        Finally
            File.Delete(strArchivo)
        End Try

        ' Texto 49602 con la ruta y, al final, el detalle del error de lectura.
        Assert.StartsWith(SoporteDeIdiomas.TomarTextoConArgs(49602, strArchivo, String.Empty), strMsjErr)
    End Sub

End Class
