Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports AlroVio
Imports CysaTo.EntityClasses
Imports GTAccesoCapaDatosSoporte
Imports Infragistics.Win.UltraWinGrid
Imports Xunit

''' <summary>
''' El escritorio (Mi Tesorería) como lo carga el programa: PlugInAdministrador.CargarPlugIns sobre la
''' barra de menus, la barra de herramientas y el panel de una ventana, sobre un catalogo nuevo con una
''' empresa, su banco y su caja y sus apuntes de hoy. Necesita pantalla (xvfb-run).
''' </summary>
<Collection("DALNENIA")>
Public Class EscritorioPruebas

    Public Sub New()
        CatalogoNuevo()
        ' Los textos que el programa lleva junto a su .exe (Resources\GestionTesoreria.resources, que la
        ' compilacion deja junto a las pruebas) y su nombre base, como Aplicacion.Main.
        MitaVo.SoporteDeIdiomas.CulturaNombreBase = "GestionTesoreria"
    End Sub

#Region " Ayudas "

    ''' <summary>
    ''' Una empresa con banco 1000 y caja 200 y cuatro apuntes de hoy;
    ''' queda seleccionada para el primer usuario, como tras el login, con su periodo actual.
    ''' </summary>
    Private Shared Function EmpresaConApuntes() As EmpresaEntity
        Dim objEmpresa As EmpresaEntity = PlugInsVentana.EmpresaAgregar("Empresa Escritorio", 1)

        Dim objBanco As EntidadEntity = EntidadAgregar(objEmpresa, enDBEntidadTipo.Banco, "Banco 1", 1000)
        Dim objCaja As EntidadEntity = EntidadAgregar(objEmpresa, enDBEntidadTipo.Caja, "Caja 1", 200)
        ApunteAgregar(objEmpresa.Idempresa, enDBApunteTipo.Cobro, objBanco.Identidad, 500)
        ApunteAgregar(objEmpresa.Idempresa, enDBApunteTipo.Pago, objBanco.Identidad, 120.5)
        ApunteAgregar(objEmpresa.Idempresa, enDBApunteTipo.Pago, objCaja.Identidad, 40)
        ApunteAgregar(objEmpresa.Idempresa, enDBApunteTipo.IncrementoCajaOBanco, objCaja.Identidad, 30)

        PlugInsVentana.Sesion(SoporteUsuarios.ObtenerUsuario(1), objEmpresa)
        MitaVo.SoporteDeIdiomas.LlevarActualInfoCultura(SistemaPreferencias.UsuarioConectado.Usuario.IdiomaUsuario)
        ' El periodo actual, como frmAplicacion.ActualizarPeriod lo pone para la empresa.
        SistemaPreferencias.ActualPeriodo = New TesoreriaPeriodo(objEmpresa.FechaPeriodoInicialEmpresa, SistemaPreferencias.EmpresaSeleccionada.Empresa)
        Return objEmpresa
    End Function

#End Region

    ''' <summary>
    ''' Tras el login (el mensaje que manda frmAplicacion.ManejarLogin) y un clic en el menu del
    ''' escritorio, la fila de totales del dia muestra los cobros, los pagos, su total y el saldo de
    ''' banco, caja y remanente de hoy, calculados de los apuntes; la lista del dia tiene los cuatro.
    ''' </summary>
    <Fact>
    Public Sub Escritorio_MuestraElSaldoDelDiaDeLosApuntes()
        EmpresaConApuntes()

        Using frm As New PlugInsVentana()
            frm.Show()
            frm.Administrador._CDS(Nothing, enCDS.CDS104_PrimerVezPorIniciarSistema, Nothing, False)
            frm.Pulsar("mnuMiTesoreriaEscritorio")

            Dim escritorio As GTPlugIn.ctrlPlugInMiTesoreriaEscritorio = frm.Panel.Controls.OfType(Of GTPlugIn.ctrlPlugInMiTesoreriaEscritorio)().Single()
            Dim grdTotal As UltraGrid = CType(Campo(escritorio, "_grdTesoreriaDiariaTotal"), UltraGrid)
            Dim grdDiaria As UltraGrid = CType(Campo(escritorio, "_grdTesoreriaDiaria"), UltraGrid)
            Dim fila As UltraGridRow = grdTotal.Rows(0)

            ' Cobros 500; pagos 120,5 + 40; banco 1000 + 500 - 120,5; caja 200 - 40 + 30.
            Dim dblEsperado() As Double = {500, -160.5, 500 - 160.5, 1379.5, 190, 1379.5 + 190}
            Dim strColumnas() As String = {"colTDTCobrosDiarios", "colTDTPagosDiarios", "colTDTTotalDiario", "colTDTBanco", "colTDTCaja", "colTDTRemanente"}
            Assert.Equal(dblEsperado.Select(Function(d) PresentacionNumeros.GetDoubleAsMoneyString(d)).ToArray(),
                         strColumnas.Select(Function(c) CStr(fila.Cells(c).Value)).ToArray())
            Assert.Equal(4, grdDiaria.Rows.Count)
        End Using
    End Sub

    ''' <summary>
    ''' Un usuario cuyo grupo solo puede leer apuntes (LeerApunte) elige un apunte del dia
    ''' y pulsa Intro: el apunte se abre para verlo, no para editarlo.
    ''' </summary>
    <Fact>
    Public Sub Escritorio_LectorDeApuntes_AbreElApunteParaVerlo()
        Dim objEmpresa As EmpresaEntity = EmpresaConApuntes()
        Dim objGrupo As New UsuarioGrupoEntity With {.NombreUsuarioGrupo = "Lectores", .NotasUsuarioGrupo = String.Empty}
        objGrupo.GetMultiUsuarioGrupoUsuarioPermiso(False).AddNew.IdusuarioPermiso = enDBUsuarioPermiso.LeerApunte
        SoporteGrupodeUsuarios.AgregarUsuarioGrupo(objGrupo)
        Dim objLector As New UsuarioEntity With {.NombreUsuario = "Lector", .InicialesUsuario = "LEC", .ContrasenaUsuario = "lector", .EmailUsuario = String.Empty,
                                                .IdiomaUsuario = SistemaPreferencias.UsuarioConectado.Usuario.IdiomaUsuario, .NotasUsuario = String.Empty}
        objLector.GetMultiUsuarioUsuarioGrupo(False).AddNew.IdusuarioGrupo = objGrupo.IdusuarioGrupo
        With objLector.GetMultiEmpresaUsuario(False).AddNew
            .Idempresa = objEmpresa.Idempresa
            .EsEmpresaAdministrador = False
        End With
        SoporteUsuarios.AgregarUsuario(objLector)
        PlugInsVentana.Sesion(objLector, objEmpresa)

        Using frm As New PlugInsVentana()
            frm.Show()
            frm.Administrador._CDS(Nothing, enCDS.CDS104_PrimerVezPorIniciarSistema, Nothing, False)
            ' El escritorio es el primer menu del lector; tras el login frmAplicacion lo enfoca.
            frm.Administrador.FocusActualMenu()
            Dim escritorio As GTPlugIn.ctrlPlugInMiTesoreriaEscritorio = frm.Panel.Controls.OfType(Of GTPlugIn.ctrlPlugInMiTesoreriaEscritorio)().Single()
            Dim grdDiaria As UltraGrid = CType(Campo(escritorio, "_grdTesoreriaDiaria"), UltraGrid)
            grdDiaria.ActiveRow = grdDiaria.Rows(1)
            GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grdDiaria, New Object() {New KeyEventArgs(Keys.Enter)})
            Application.DoEvents()

            Dim frmApunte As ElviLin.frmApunteAgregarEditarVisualizar = Assert.Single(Application.OpenForms.OfType(Of ElviLin.frmApunteAgregarEditarVisualizar)())
            Dim intModo As Integer = CInt(GetType(ElviLin.frmBase).GetProperty("ModoPantalla", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frmApunte))
            frmApunte.Close()
            Assert.Equal(CInt(DorraVik.IBackgroundSkinBase.enModoPantalla.Visualizar), intModo)
        End Using
    End Sub

    ''' <summary>
    ''' Con los logs de apuntes y de elementos eliminados, el usuario elige en el
    ''' escritorio un apunte importado (el pago de banco de 120,50), pulsa Supr y contesta Si a la
    ''' pregunta 37601: el apunte queda Eliminado, con su log de eliminacion, los totales del dia ya no
    ''' lo cuentan y no sale ningun mensaje de error.
    ''' </summary>
    <Fact>
    Public Sub Escritorio_EliminarApunteImportadoConLogs_QuedaEliminadoConSuLog()
        Dim objEmpresa As EmpresaEntity = EmpresaConApuntes()
        Dim lsMensajes As New List(Of String)
        objEmpresa.ParametrizacionEmpresa = 256 Or 8192
        SoporteEmpresas.EditarEmpresa(objEmpresa)
        ' Un apunte que ya existe pasa a importado, como lo guarda frmImportarGenerel.ImportarApuntes.
        Dim trans As New CysaTo.HelperClasses.Transaction(Data.IsolationLevel.ReadCommitted, "ImportarApuntes")
        Dim objApunte As ApunteEntity = SoporteApunte.ObtenerApuntes(objEmpresa.Idempresa, Today, Today).Cast(Of ApunteEntity).First(Function(a) a.SaldoApunte = 120.5)
        objApunte.IdImpExt = SoporteApunteImportacion.AgregarImportacion(objEmpresa.Idempresa, New ImportacionEntity With {.IdimportacionAplicacion = 1, .Idusuario = 1, .FechaImportacion = Today, .NombreArchivoImportacion = "apuntes.csv"}, trans)
        SoporteApunte.EditarApunte(objApunte, trans)
        trans.Commit()
        PlugInsVentana.Sesion(SoporteUsuarios.ObtenerUsuario(1), objEmpresa)

        Using frm As New PlugInsVentana(), tmrMensajes As New Timer With {.Interval = 200}
            frm.Abrir("mnuMiTesoreriaEscritorio")
            ' Tras el login frmAplicacion enfoca el menu actual.
            frm.Administrador.FocusActualMenu()
            Dim escritorio As GTPlugIn.ctrlPlugInMiTesoreriaEscritorio = frm.Panel.Controls.OfType(Of GTPlugIn.ctrlPlugInMiTesoreriaEscritorio)().Single()
            Dim grdDiaria As UltraGrid = CType(Campo(escritorio, "_grdTesoreriaDiaria"), UltraGrid)
            grdDiaria.ActiveRow = grdDiaria.Rows.Cast(Of UltraGridRow).Single(Function(f) CType(f.Tag, ApunteEntity).Idapunte = objApunte.Idapunte)
            GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grdDiaria, New Object() {New KeyEventArgs(Keys.Delete)})
            Application.DoEvents()

            ' El usuario lee y cierra el mensaje (modal) que el borrado abriera tras su Si.
            AddHandler tmrMensajes.Tick, Sub()
                                             For Each frmMensaje As ElviLin.frmMsgBox In Application.OpenForms.OfType(Of ElviLin.frmMsgBox)().ToList()
                                                 lsMensajes.Add(frmMensaje.Controls.Find("lblMessage", True).Single().Text)
                                                 frmMensaje.Close()
                                             Next
                                         End Sub
            tmrMensajes.Start()
            PlugInsVentana.ContestarSi()

            ' Pagos solo los 40 de caja; banco 1000 + 500.
            Dim filaTotal As UltraGridRow = CType(Campo(escritorio, "_grdTesoreriaDiariaTotal"), UltraGrid).Rows(0)
            Assert.Equal({PresentacionNumeros.GetDoubleAsMoneyString(-40), PresentacionNumeros.GetDoubleAsMoneyString(1500)},
                         {CStr(filaTotal.Cells("colTDTPagosDiarios").Value), CStr(filaTotal.Cells("colTDTBanco").Value)})
        End Using

        Assert.Empty(lsMensajes)
        Assert.Equal(CInt(enDBApunteEstatus.Eliminado), CInt(SoporteApunte.ObtenerApunte(objApunte.Idapunte).IdapunteEstatus))
        Assert.Contains(SoporteChangeLog.ObtenerChangeLogsParaItem(enDBChangeLogArea.Apunte, objApunte.Idapunte).Cast(Of ChangeLogEntity), Function(l) l.IdchangeLogAccionTipo = enDBChangeLogAccionTipo.Eliminar)
    End Sub

    Private Shared Function Campo(ByVal objeto As Object, ByVal strNombre As String) As Object
        Return objeto.GetType().GetField(strNombre, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(objeto)
    End Function

End Class
