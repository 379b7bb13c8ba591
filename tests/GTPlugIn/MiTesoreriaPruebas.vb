Imports System.Windows.Forms
Imports AlroVio
Imports CysaTo.EntityClasses
Imports GTAccesoCapaDatosSoporte
Imports Infragistics.Win.UltraWinGrid
Imports Xunit

''' <summary>
''' Los plug-ins de Mi Tesoreria (clientes) como los carga el programa, sobre un catalogo nuevo.
''' </summary>
<Collection("DALNENIA")>
Public Class MiTesoreriaPruebas

    Public Sub New()
        CatalogoNuevo()
    End Sub

    Private Shared Sub ClienteAgregar(ByVal intIDEmpresa As Integer, ByVal strCodigo As String, ByVal strNombre As String)
        Dim objCliente As New ClienteEntity()

        objCliente.CodigoCliente = strCodigo
        objCliente.NombreCliente = strNombre
        objCliente.Nifcliente = strCodigo & "X"
        objCliente.CuentaCliente = "430" & strCodigo
        objCliente.NotasCliente = String.Empty
        SoporteClientes.AgregarCliente(intIDEmpresa, objCliente, Nothing)
    End Sub

    ''' <summary>
    ''' Un plan como lo guarda frmPlanificacionAgregarEditarVisualizar: un cobro de 100 en el banco, con
    ''' su unico apunte pendiente hoy (una notificacion).
    ''' </summary>
    Private Shared Sub PlanAgregar(ByVal objEmpresa As EmpresaEntity, ByVal objBanco As EntidadEntity)
        Dim objPlan As New PlanEntity()
        Dim objApunte As New ApunteEntity()

        objPlan.IdapunteTipo = enDBApunteTipo.Cobro
        objPlan.IdplanFrecuenciaTipo = enDBPlanFrecuenciaTipo.Mensual
        objPlan.IdentidadDestino = objBanco.Identidad
        objPlan.ConceptoPlan = "Alquiler"
        objPlan.NroApuntesPlan = 1
        objPlan.FechaInicialPlan = Today
        objPlan.FechaUltimoPlan = Today
        objPlan.PeriodicosIndefinidosPlan = False
        objPlan.SaldoDefaultPlan = 100
        objPlan.FacturaApuntePlan = String.Empty
        objPlan.PorcentajePlan = 0
        objPlan.NotasPlan = String.Empty
        objApunte.IdapunteTipo = enDBApunteTipo.Cobro
        objApunte.IdapunteEstatus = enDBApunteEstatus.Pendiente
        objApunte.IdentidadDestino = objBanco.Identidad
        objApunte.ConceptoApunte = "Alquiler"
        objApunte.SaldoApunte = 100
        objApunte.FacturaApunte = String.Empty
        objApunte.FechaApunte = Today
        objApunte.NotasApunte = String.Empty
        objApunte.NroVezPlanApunte = 1
        SoportePlanificaciones.AgregarPlan(objPlan, New Dictionary(Of Integer, ApunteEntity) From {{1, objApunte}}, New Dictionary(Of Integer, ApunteCambiar), objEmpresa.Idempresa)
    End Sub

    ''' <summary>
    ''' El usuario entra con una empresa seleccionada y pulsa Clientes; la lista muestra
    ''' los clientes de esa empresa (y no los de otra), con su nombre y codigo.
    ''' </summary>
    <Fact>
    Public Sub Clientes_ListaLosClientesDeLaEmpresaSeleccionada()
        Dim objAdm As New UsuarioEntity(1)
        Dim objAlfa As EmpresaEntity = PlugInsVentana.EmpresaAgregar("Alfa", objAdm.Idusuario)
        Dim objBeta As EmpresaEntity = PlugInsVentana.EmpresaAgregar("Beta", objAdm.Idusuario)
        ClienteAgregar(objAlfa.Idempresa, "C1", "Ana Perez")
        ClienteAgregar(objAlfa.Idempresa, "C2", "Juan Gomez")
        ClienteAgregar(objBeta.Idempresa, "C3", "Cliente de Beta")
        PlugInsVentana.Sesion(objAdm, objAlfa)

        Using frm As New PlugInsVentana()
            frm.Abrir("mnuMiTesoreriaClientes")

            Assert.IsType(Of GTPlugIn.ctrlPlugInMiTesoreriaClientes)(frm.Panel.Controls(0))
            Dim grid As UltraGrid = frm.Buscar(Of UltraGrid)("grdClientes")
            Dim filas As List(Of UltraGridRow) = grid.Rows.Cast(Of UltraGridRow).ToList()

            Assert.Equal({"Ana Perez", "Juan Gomez"}, filas.Select(Function(r) CType(r.Tag, ClienteEntity).NombreCliente).OrderBy(Function(s) s))
            Assert.Equal({"Ana Perez", "Juan Gomez"}, filas.Select(Function(r) CStr(r.Cells("colNombre").Value)).OrderBy(Function(s) s))
            Assert.Equal("C2", CStr(filas.Single(Function(r) CStr(r.Cells("colNombre").Value) = "Juan Gomez").Cells("ColCodigo").Value))
        End Using
    End Sub

    ''' <summary>
    ''' Con Notificaciones abierto, el usuario guarda un plan cuyo apunte vence hoy y
    ''' Planificaciones envia ModPlanes: la lista muestra el apunte del plan al momento.
    ''' </summary>
    <Fact>
    Public Sub Notificaciones_PlanGuardado_ListaSuApunte()
        Dim objAlfa As EmpresaEntity = PlugInsVentana.EmpresaAgregar("Alfa", 1)
        Dim objBanco As EntidadEntity = EntidadAgregar(objAlfa, enDBEntidadTipo.Banco, "Banco 1", 0)
        ApunteAgregar(objAlfa.Idempresa, enDBApunteTipo.Pago, objBanco.Identidad, 30)
        PlugInsVentana.Sesion(New UsuarioEntity(1), objAlfa)

        Using frm As New PlugInsVentana()
            frm.Abrir("mnuMiTesoreriaNotificaciones")
            Dim grid As UltraGrid = frm.Buscar(Of UltraGrid)("grdNotificaciones")
            Assert.Equal(1, grid.Rows.Count)

            PlanAgregar(objAlfa, objBanco)
            frm.Administrador._CDS(Nothing, enCDS.ModPlanes, Nothing, False)

            Assert.Contains("Alquiler", grid.Rows.Cast(Of UltraGridRow).Select(Function(r) CType(r.Tag, ApunteEntity).ConceptoApunte))
        End Using
    End Sub

    ''' <summary>
    ''' Un cobro sin cliente y un pago sin proveedor, pendientes hoy; Notificaciones
    ''' marca el cobro "Sin cliente" (10044) y el pago "Sin proveedor" (10045).
    ''' </summary>
    <Fact>
    Public Sub Notificaciones_CobroYPagoSinTercero_NombranLaParteQueFalta()
        Dim objAlfa As EmpresaEntity = PlugInsVentana.EmpresaAgregar("Alfa", 1)
        Dim objBanco As EntidadEntity = EntidadAgregar(objAlfa, enDBEntidadTipo.Banco, "Banco 1", 0)
        ApunteAgregar(objAlfa.Idempresa, enDBApunteTipo.Cobro, objBanco.Identidad, 50)
        ApunteAgregar(objAlfa.Idempresa, enDBApunteTipo.Pago, objBanco.Identidad, 30)
        PlugInsVentana.Sesion(New UsuarioEntity(1), objAlfa)

        Using frm As New PlugInsVentana()
            frm.Abrir("mnuMiTesoreriaNotificaciones")
            Dim filas As List(Of UltraGridRow) = frm.Buscar(Of UltraGrid)("grdNotificaciones").Rows.Cast(Of UltraGridRow).ToList()

            Assert.Equal("<< " & MitaVo.SoporteDeIdiomas.TomarTexto(10044) & " >>", CStr(filas.Single(Function(r) CType(r.Tag, ApunteEntity).IdapunteTipo = enDBApunteTipo.Cobro).Cells("colClienteProveedor").Value))
            Assert.Equal("<< " & MitaVo.SoporteDeIdiomas.TomarTexto(10045) & " >>", CStr(filas.Single(Function(r) CType(r.Tag, ApunteEntity).IdapunteTipo = enDBApunteTipo.Pago).Cells("colClienteProveedor").Value))
        End Using
    End Sub

    ''' <summary>
    ''' Un pago de 30, un incremento de 50 y un decremento de 70, pendientes hoy; cada
    ''' fila de Notificaciones muestra su propio importe, con el signo del escritorio.
    ''' </summary>
    <Fact>
    Public Sub Notificaciones_IncrementoYDecremento_MuestranSuImporte()
        Dim objAlfa As EmpresaEntity = PlugInsVentana.EmpresaAgregar("Alfa", 1)
        Dim objBanco As EntidadEntity = EntidadAgregar(objAlfa, enDBEntidadTipo.Banco, "Banco 1", 0)
        ApunteAgregar(objAlfa.Idempresa, enDBApunteTipo.Pago, objBanco.Identidad, 30)
        ApunteAgregar(objAlfa.Idempresa, enDBApunteTipo.IncrementoCajaOBanco, objBanco.Identidad, 50)
        ApunteAgregar(objAlfa.Idempresa, enDBApunteTipo.DecrementoCajaOBanco, objBanco.Identidad, 70)
        PlugInsVentana.Sesion(New UsuarioEntity(1), objAlfa)

        Using frm As New PlugInsVentana()
            frm.Abrir("mnuMiTesoreriaNotificaciones")
            Dim filas As List(Of UltraGridRow) = frm.Buscar(Of UltraGrid)("grdNotificaciones").Rows.Cast(Of UltraGridRow).ToList()
            Dim Importe = Function(intTipo As enDBApunteTipo) CStr(filas.Single(Function(r) CType(r.Tag, ApunteEntity).IdapunteTipo = intTipo).Cells("colSaldo").Value)

            Assert.Equal({PresentacionNumeros.GetDoubleAsMoneyString(-30), PresentacionNumeros.GetDoubleAsMoneyString(50), PresentacionNumeros.GetDoubleAsMoneyString(-70)},
                         {Importe(enDBApunteTipo.Pago), Importe(enDBApunteTipo.IncrementoCajaOBanco), Importe(enDBApunteTipo.DecrementoCajaOBanco)})
        End Using
    End Sub

    ''' <summary>
    ''' Con Periodos abierto, el usuario guarda un plan cuyo apunte vence hoy y
    ''' Planificaciones envia ModPlanes; el doble clic en el periodo de hoy abre sus notificaciones.
    ''' </summary>
    <Fact>
    Public Sub Periodos_PlanGuardado_DobleClicAbreLasNotificacionesDelPeriodo()
        Dim objAlfa As EmpresaEntity = PlugInsVentana.EmpresaAgregar("Alfa", 1)
        Dim objBanco As EntidadEntity = EntidadAgregar(objAlfa, enDBEntidadTipo.Banco, "Banco 1", 0)
        PlugInsVentana.Sesion(New UsuarioEntity(1), objAlfa)

        Using frm As New PlugInsVentana()
            frm.Abrir("mnuMiTesoreriaPeriodos")
            Dim plugIn As Control = frm.Panel.Controls(0)
            Dim grid As UltraGrid = frm.Buscar(Of UltraGrid)("grdPeriodos")

            PlanAgregar(objAlfa, objBanco)
            frm.Administrador._CDS(Nothing, enCDS.ModPlanes, Nothing, False)
            grid.ActiveRow = grid.Rows.Cast(Of UltraGridRow).Single(Function(r) CDate(r.Tag) <= Today AndAlso Today <= CDate(r.Cells("colFechaUltimo").Tag))
            plugIn.GetType().GetMethod("_gridDoubleClickRow", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(plugIn, New Object() {grid, Nothing})
            Application.DoEvents()

            Assert.IsType(Of GTPlugIn.ctrlPlugInMiTesoreriaNotificaciones)(frm.Panel.Controls(0))
        End Using
    End Sub

End Class
