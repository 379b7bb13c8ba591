Imports System.Linq
Imports System.Reflection
Imports System.Windows.Forms
Imports CysaTo.EntityClasses
Imports GTAccesoCapaDatosSoporte
Imports MitaVo
Imports Xunit
Imports enModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla

''' <summary>
''' Los formularios de ElviLin como los usa un usuario: campos rellenados y botones pulsados, sobre un
''' catalogo nuevo creado como lo crea el programa. Los mensajes que abren (frmMsgBox, modales) los
''' cierra un temporizador que guarda su texto. Necesita pantalla (xvfb-run).
''' </summary>
<Collection("DALNENIA")>
Public Class ElviLinFormulariosPruebas
    Implements IDisposable

    <Runtime.InteropServices.DllImport("libX11.so.6")>
    Private Shared Function XOpenDisplay(ByVal strNombre As IntPtr) As IntPtr
    End Function
    <Runtime.InteropServices.DllImport("libX11.so.6")>
    Private Shared Function XFlush(ByVal display As IntPtr) As Integer
    End Function
    <Runtime.InteropServices.DllImport("libX11.so.6")>
    Private Shared Function XCloseDisplay(ByVal display As IntPtr) As Integer
    End Function
    <Runtime.InteropServices.DllImport("libXtst.so.6")>
    Private Shared Function XTestFakeMotionEvent(ByVal display As IntPtr, ByVal intPantalla As Integer, ByVal intX As Integer, ByVal intY As Integer, ByVal lngRetraso As UIntPtr) As Integer
    End Function
    <Runtime.InteropServices.DllImport("libXtst.so.6")>
    Private Shared Function XTestFakeButtonEvent(ByVal display As IntPtr, ByVal intBoton As UInteger, ByVal intPulsado As Integer, ByVal lngRetraso As UIntPtr) As Integer
    End Function

    Private ReadOnly _lsMensajes As New List(Of String)
    Private WithEvents _tmrMensajes As New Timer With {.Interval = 200}

    Public Sub New()
        CatalogoNuevo()
        SoporteDeIdiomas.CulturaNombreBase = "GestionTesoreria"
        _tmrMensajes.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _tmrMensajes.Stop()
        _tmrMensajes.Dispose()
    End Sub

#Region " Ayudas: el usuario en la pantalla "

    ''' <summary>El usuario lee el mensaje abierto y lo cierra.</summary>
    Private Sub _tmrMensajesTick(ByVal sender As Object, ByVal e As EventArgs) Handles _tmrMensajes.Tick
        For Each frm As ElviLin.frmMsgBox In Application.OpenForms.OfType(Of ElviLin.frmMsgBox)().ToList()
            _lsMensajes.Add(frm.Controls.Find("lblMessage", True).Single().Text)
            frm.Close()
        Next
    End Sub

    Private Shared Function Campo(Of T As Control)(ByVal frm As Form, ByVal strNombre As String) As T
        Return CType(frm.Controls.Find(strNombre, True).First(), T)
    End Function

    ''' <summary>Un clic izquierdo del raton sobre el boton.</summary>
    Private Shared Sub Pulsar(ByVal frm As Form, ByVal strBoton As String)
        GetType(Control).GetMethod("OnMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Campo(Of Control)(frm, strBoton), New Object() {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
        Application.DoEvents()
    End Sub

    ''' <summary>Un clic izquierdo real (XTest) en el centro del control.</summary>
    Private Shared Sub ClicReal(ByVal ctrl As Control)
        Dim pt As Drawing.Point = ctrl.PointToScreen(New Drawing.Point(ctrl.Width \ 2, ctrl.Height \ 2))
        Dim display As IntPtr = XOpenDisplay(IntPtr.Zero)
        Dim dtFin As Date

        XTestFakeMotionEvent(display, -1, pt.X, pt.Y, UIntPtr.Zero)
        XTestFakeButtonEvent(display, 1, 1, UIntPtr.Zero)
        XTestFakeButtonEvent(display, 1, 0, UIntPtr.Zero)
        XFlush(display)
        XCloseDisplay(display)
        dtFin = Date.Now.AddMilliseconds(300)
        While Date.Now < dtFin
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>Elige en el desplegable el elemento cuyo ItemID es el dado, como lo elige el usuario.</summary>
    Private Shared Sub Elegir(ByVal cbo As MimeNix.GTComboBoxDropDownList, ByVal iID As Integer)
        Dim i As Integer = cbo.ListItems.FindIndex(Function(it) it.ItemID = iID)
        Assert.True(i >= 0, "no item " & iID)
        cbo.SelectedIndex = i
        Application.DoEvents()
    End Sub

    ''' <summary>El error que el formulario muestra junto al campo.</summary>
    Private Shared Function ErrorDelCampo(ByVal frm As Form, ByVal strCampo As String) As String
        Dim err As ErrorProvider = CType(frm.GetType().GetProperty("errProveedor", BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(frm), ErrorProvider)
        Return err.GetError(Campo(Of Control)(frm, strCampo))
    End Function

    ''' <summary>
    ''' El periodo de prueba que el programa empieza al crear el catalogo (ManejarBBDD de 007 escribe
    ''' la fecha de creacion y la de ultimo uso).
    ''' </summary>
    Private Shared Sub PruebaEmpezada()
        SoporteInfoSistema.EditarInfoSistema(enDBInfoSistema.DBCreada, RalvoNia.Lccre.CrearTI(Now))
        SoporteInfoSistema.EditarInfoSistema(enDBInfoSistema.DBCreada_UVU, RalvoNia.Lccre.CrearTUVU(Now))
    End Sub

    Private Shared Sub Mostrar(ByVal frm As Form)
        frm.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' La sesion tras el login: el primer usuario y una empresa con un banco y un concepto de cobro.
    ''' </summary>
    Private Shared Function Sesion() As EmpresaEntity
        Dim objEmpresa As New EmpresaEntity()
        Dim objEntidad As EntidadEntity
        Dim objGrupo As New ConceptoGrupoEntity()
        Dim objConcepto As New ConceptoEntity()

        AlroVio.SistemaPreferencias.UsuarioConectado.LlevarUsuario(SoporteLogin.ObtenerUsuariosParaNombreOInicial("ADM", False)(0))
        objEmpresa.NombreEmpresa = "Empresa Formularios"
        objEmpresa.Nifempresa = "B00000001"
        objEmpresa.EsActivoEmpresa = True
        objEmpresa.MonedaEmpresa = "EUR"
        objEmpresa.ParametrizacionEmpresa = 0
        objEmpresa.FechaPeriodoInicialEmpresa = New Date(2026, 1, 1)
        objEmpresa.PeriodosHistoricosEmpresa = 1
        objEmpresa.PeriodosEnEstudioEmpresa = 1
        objEmpresa.NotasEmpresa = String.Empty
        objEmpresa.TiempoUltimoControlPeriodoEmpresa = New Date(2026, 1, 1)
        With objEmpresa.GetMultiEmpresaUsuario(False).AddNew
            .Idusuario = AlroVio.SistemaPreferencias.UsuarioConectado.Usuario.Idusuario
            .EsEmpresaAdministrador = True
        End With
        SoporteEmpresas.AgregarEmpresa(objEmpresa, Nothing)

        objEntidad = New EntidadEntity()
        objEntidad.SecuenciaEntidad = 1
        objEntidad.NombreEntidad = "Banco"
        objEntidad.IdentidadTipo = enDBEntidadTipo.Banco
        objEntidad.FechaInicialEntidad = New Date(2026, 1, 1)
        objEntidad.SaldoInicialEntidad = 1000
        objEntidad.EsActivoEntidad = True
        objEntidad.EsPrimariaEntidad = True
        objEntidad.NotasEntidad = String.Empty
        SoporteEntidades.AgregarEntidad(objEmpresa.Idempresa, objEntidad, Nothing)

        objGrupo.Idempresa = objEmpresa.Idempresa
        objGrupo.NombreConceptoGrupo = "Ventas"
        objGrupo.NotasConceptoGrupo = String.Empty
        SoporteConceptos.AgregarConceptoGrupo(objGrupo)
        objConcepto.IdconceptoGrupo = objGrupo.IdconceptoGrupo
        objConcepto.NombreConcepto = "Cuota"
        objConcepto.NotasConcepto = String.Empty
        objConcepto.EsActivoConcepto = True
        objConcepto.GetMultiConceptoApunteTipo(False).AddNew.IdapunteTipo = enDBApunteTipo.Cobro
        SoporteConceptos.AgregarConcepto(objConcepto)

        objEmpresa = SoporteEmpresas.ObtenerEmpresa(objEmpresa.Idempresa)
        AlroVio.SistemaPreferencias.EmpresaSeleccionada.LlevarEmpresa(objEmpresa)
        AlroVio.SistemaPreferencias.ActualPeriodo = New TesoreriaPeriodo(New Date(2026, 1, 1), objEmpresa)
        Return objEmpresa
    End Function

#End Region

    ''' <summary>El login acepta al primer usuario (ADM / admin) y lo deja conectado.</summary>
    <Fact>
    Public Sub Login_PrimerUsuario_Entra()
        PruebaEmpezada()
        Using frm As New ElviLin.frmLogin()
            Mostrar(frm)
            Campo(Of Control)(frm, "txtNombreDeUsuarios").Text = "ADM"
            Campo(Of Control)(frm, "txtContrasena").Text = "admin"
            Pulsar(frm, "btnAceptar")

            Assert.Equal(ElviLin.enResultadoDePantalla.OK, frm.ResultadoDePantalla)
        End Using
        Assert.Equal("ADM", AlroVio.SistemaPreferencias.UsuarioConectado.Usuario.InicialesUsuario)
    End Sub

    ''' <summary>Con una contraseña equivocada el login no entra y lo dice junto a la contraseña.</summary>
    <Fact>
    Public Sub Login_ContrasenaEquivocada_SeRechazaConSuMensaje()
        PruebaEmpezada()
        Using frm As New ElviLin.frmLogin()
            Mostrar(frm)
            Campo(Of Control)(frm, "txtNombreDeUsuarios").Text = "ADM"
            Campo(Of Control)(frm, "txtContrasena").Text = "otra"
            Pulsar(frm, "btnAceptar")

            Assert.NotEqual(ElviLin.enResultadoDePantalla.OK, frm.ResultadoDePantalla)
            Assert.True(frm.Visible)
            Assert.Equal(SoporteDeIdiomas.TomarTexto(41601), ErrorDelCampo(frm, "txtContrasena"))
        End Using
    End Sub

    ''' <summary>El usuario agrega una empresa con su nombre; queda guardada con su banco y su caja.</summary>
    <Fact>
    Public Sub EmpresaAgregar_ConNombre_QuedaGuardada()
        AlroVio.SistemaPreferencias.UsuarioConectado.LlevarUsuario(SoporteLogin.ObtenerUsuariosParaNombreOInicial("ADM", False)(0))
        Using frm As New ElviLin.frmEmpresaAgregarEditarVisualizar()
            Mostrar(frm)
            Campo(Of Control)(frm, "txtNombre").Text = "Empresa Nueva"
            Campo(Of Control)(frm, "txtNIF").Text = "B12345678"
            ' El usuario abre la lista de administradores, marca el primero (ADM) y la cierra.
            Dim cbcAdministradores As MimeNix.GTComboBoxCheck = Campo(Of MimeNix.GTComboBoxCheck)(frm, "cbcEmpresaAdministradores")
            Dim btnLista As MimeNix.GTBoton = cbcAdministradores.Controls.OfType(Of MimeNix.GTBoton)().First()
            Dim lstAdministradores As MimeNix.GTListBoxCheck = cbcAdministradores.Controls.OfType(Of MimeNix.GTListBoxCheck)().First()
            ClicReal(btnLista)
            ClicReal(lstAdministradores.Controls.OfType(Of CheckBox)().Where(Function(c) c.Visible).OrderBy(Function(c) c.Top).First())
            ClicReal(btnLista)
            Pulsar(frm, "btnAceptar")

            Assert.Equal(ElviLin.enResultadoDePantalla.OK, frm.ResultadoDePantalla)
        End Using

        Dim objEmpresa As EmpresaEntity = Assert.Single(SoporteEmpresas.ObtenerEmpresas(True).Cast(Of EmpresaEntity))
        Assert.Equal("Empresa Nueva", objEmpresa.NombreEmpresa)
        Assert.Equal("B12345678", objEmpresa.Nifempresa)
        Assert.Equal(objEmpresa.Idempresa, Assert.Single(SoporteEmpresas.ObtenerEmpresasDelUsuario(1).Cast(Of EmpresaEntity)).Idempresa)
        Assert.Equal(1, SoporteEntidades.ObtenerEntidades(objEmpresa.Idempresa, enDBEntidadTipo.Banco, True).Count)
        Assert.Equal(1, SoporteEntidades.ObtenerEntidades(objEmpresa.Idempresa, enDBEntidadTipo.Caja, True).Count)
        Assert.Empty(_lsMensajes)
    End Sub

    ''' <summary>Sin nombre la empresa no se agrega: el formulario sigue abierto con el error en el nombre.</summary>
    <Fact>
    Public Sub EmpresaAgregar_SinNombre_SeRechaza()
        AlroVio.SistemaPreferencias.UsuarioConectado.LlevarUsuario(SoporteLogin.ObtenerUsuariosParaNombreOInicial("ADM", False)(0))
        Using frm As New ElviLin.frmEmpresaAgregarEditarVisualizar()
            Mostrar(frm)
            Campo(Of Control)(frm, "txtNIF").Text = "B12345678"
            Pulsar(frm, "btnAceptar")

            Assert.NotEqual(ElviLin.enResultadoDePantalla.OK, frm.ResultadoDePantalla)
            Assert.True(frm.Visible)
            Assert.NotEqual(String.Empty, ErrorDelCampo(frm, "txtNombre"))
        End Using
        Assert.Equal(0, SoporteEmpresas.ObtenerEmpresas(True).Count)
    End Sub

    ''' <summary>El usuario agrega un cobro al banco con su concepto e importe.</summary>
    <Fact>
    Public Sub ApunteAgregar_RellenaYAcepta_QuedaGuardado()
        Dim objEmpresa As EmpresaEntity = Sesion()

        Using frm As New ElviLin.frmApunteAgregarEditarVisualizar(enModoPantalla.Agregar, New Date(2026, 1, 20))
            Mostrar(frm)
            Elegir(Campo(Of MimeNix.GTComboBoxDropDownList)(frm, "cboApunteTipo"), enDBApunteTipo.Cobro)
            Elegir(Campo(Of MimeNix.GTComboBoxDropDownList)(frm, "cboEstatus"), enDBApunteEstatus.Pendiente)
            Elegir(Campo(Of MimeNix.GTComboBoxDropDownList)(frm, "cboEntidadTipo"), enDBEntidadTipo.Banco)
            Dim cboEntidad As MimeNix.GTComboBoxDropDownList = Campo(Of MimeNix.GTComboBoxDropDownList)(frm, "cboEntidadDestino")
            Elegir(cboEntidad, cboEntidad.ListItems.First(Function(it) it.NombreItem = "Banco").ItemID)
            Dim cboConcepto As MimeNix.GTComboBoxDropDownList = Campo(Of MimeNix.GTComboBoxDropDownList)(frm, "cboConcepto")
            Elegir(cboConcepto, cboConcepto.ListItems.First(Function(it) it.NombreItem.EndsWith("Cuota")).ItemID)
            Campo(Of Control)(frm, "txtSaldo").Text = "250"
            Pulsar(frm, "btnAceptar")

            Assert.Equal(ElviLin.enResultadoDePantalla.OK, frm.ResultadoDePantalla)
        End Using

        Dim objApunte As ApunteEntity = Assert.Single(SoporteApunte.ObtenerApuntes(objEmpresa.Idempresa, New Date(2026, 1, 1), New Date(2026, 12, 31)).Cast(Of ApunteEntity))
        Assert.Equal(250.0, objApunte.SaldoApunte)
        Assert.Equal(CInt(enDBApunteTipo.Cobro), CInt(objApunte.IdapunteTipo))
        Assert.Equal(New Date(2026, 1, 20), objApunte.FechaApunte.Date)
    End Sub

    ''' <summary>
    ''' Con factura obligatoria (64) y unica (16384), como en una empresa nueva, y concepto de
    ''' texto libre (16), el usuario agrega dos incrementos del banco el mismo dia: los dos quedan
    ''' guardados, aunque los dos guardan la factura vacia.
    ''' </summary>
    <Fact>
    Public Sub ApunteAgregar_DosIncrementosElMismoDia_QuedanGuardados()
        Dim objEmpresa As EmpresaEntity = Sesion()
        AlroVio.SistemaPreferencias.EmpresaSeleccionada.Empresa.ParametrizacionEmpresa = 64 Or 16384 Or 16

        For i As Integer = 1 To 2
            Using frm As New ElviLin.frmApunteAgregarEditarVisualizar(enModoPantalla.Agregar, New Date(2026, 1, 20))
                Mostrar(frm)
                Elegir(Campo(Of MimeNix.GTComboBoxDropDownList)(frm, "cboApunteTipo"), enDBApunteTipo.IncrementoCajaOBanco)
                Elegir(Campo(Of MimeNix.GTComboBoxDropDownList)(frm, "cboEntidadTipo"), enDBEntidadTipo.Banco)
                Dim cboEntidad As MimeNix.GTComboBoxDropDownList = Campo(Of MimeNix.GTComboBoxDropDownList)(frm, "cboEntidadDestino")
                Elegir(cboEntidad, cboEntidad.ListItems.First(Function(it) it.NombreItem = "Banco").ItemID)
                Campo(Of MimeNix.GTComboBoxEscribir)(frm, "cbeConcepto").Text = "Ajuste " & i
                Campo(Of Control)(frm, "txtSaldo").Text = "10"
                Pulsar(frm, "btnAceptar")

                Assert.Equal(ElviLin.enResultadoDePantalla.OK, frm.ResultadoDePantalla)
            End Using
        Next
        Assert.Equal(2, SoporteApunte.ObtenerApuntes(objEmpresa.Idempresa, New Date(2026, 1, 1), New Date(2026, 12, 31)).Count)
    End Sub

    ''' <summary>
    ''' Con factura unica (16384), un cobro con factura PP-77 se convierte en plan de tres
    ''' apuntes, como lo abre frmApunteCrearPlan: su propia factura no cuenta como repetida.
    ''' </summary>
    <Fact>
    Public Sub PlanDesdeApunte_ConSuFactura_QuedaGuardado()
        Dim objEmpresa As EmpresaEntity = Sesion()
        AlroVio.SistemaPreferencias.EmpresaSeleccionada.Empresa.ParametrizacionEmpresa = 16384
        ApunteAgregar(objEmpresa.Idempresa, enDBApunteTipo.Cobro, SoporteEntidades.ObtenerEntidades(objEmpresa.Idempresa, enDBEntidadTipo.Banco, True)(0).Identidad, 250)
        Dim objApunte As ApunteEntity = SoporteApunte.ObtenerApuntes(objEmpresa.Idempresa, Today, Today)(0)
        objApunte.FacturaApunte = "PP-77"
        SoporteApunte.EditarApunte(objApunte)

        Using frm As New ElviLin.frmPlanificacionAgregarEditarVisualizar(objApunte, 3, 7, 250)
            Mostrar(frm)
            Pulsar(frm, "btnAceptar")

            Assert.Equal(ElviLin.enResultadoDePantalla.OK, frm.ResultadoDePantalla)
        End Using
        Dim objPlan As PlanEntity = Assert.Single(SoportePlanificaciones.ObtenerPlanificaciones(objEmpresa.Idempresa).Cast(Of PlanEntity))
        Assert.Equal("PP-77", objPlan.FacturaApuntePlan)
        Assert.Equal(3, objPlan.GetMultiApunte(True).Count)
    End Sub

    ''' <summary>
    ''' El usuario abre un plan de un apunte para editarlo, lo pasa a cuatro apuntes de
    ''' 90 y acepta: el plan queda con sus cuatro apuntes de 90.
    ''' </summary>
    <Fact>
    Public Sub PlanEditar_CuatroApuntesDe90_QuedaGuardado()
        Dim objEmpresa As EmpresaEntity = Sesion()
        ApunteAgregar(objEmpresa.Idempresa, enDBApunteTipo.Cobro, SoporteEntidades.ObtenerEntidades(objEmpresa.Idempresa, enDBEntidadTipo.Banco, True)(0).Identidad, 250)
        Using frm As New ElviLin.frmPlanificacionAgregarEditarVisualizar(SoporteApunte.ObtenerApuntes(objEmpresa.Idempresa, Today, Today)(0), 1, 7, 250)
            Mostrar(frm)
            Pulsar(frm, "btnAceptar")
        End Using
        Dim objPlan As PlanEntity = SoportePlanificaciones.ObtenerPlanificaciones(objEmpresa.Idempresa)(0)

        Using frm As New ElviLin.frmPlanificacionAgregarEditarVisualizar(enModoPantalla.Editar, objPlan)
            Mostrar(frm)
            Campo(Of Control)(frm, "txtApuntesEnPlan").Text = "4"
            Campo(Of Control)(frm, "txtSaldoApuntes").Text = "90"
            Pulsar(frm, "btnAceptar")

            Assert.Equal(ElviLin.enResultadoDePantalla.OK, frm.ResultadoDePantalla)
        End Using
        Dim lsSaldos As List(Of Double) = SoportePlanificaciones.ObtenerPlanificacion(objPlan.Idplan).GetMultiApunte(True).Cast(Of ApunteEntity).Select(Function(a) a.SaldoApunte).ToList()
        Assert.Equal({90.0, 90.0, 90.0, 90.0}, lsSaldos)
    End Sub

    ''' <summary>
    ''' Al convertir un apunte en plan el usuario escribe un signo menos en el numero de
    ''' apuntes: la pantalla sigue abierta.
    ''' </summary>
    <Fact>
    Public Sub ApunteCrearPlan_NumeroConSignoMenos_SigueAbierta()
        Dim objEmpresa As EmpresaEntity = Sesion()
        ApunteAgregar(objEmpresa.Idempresa, enDBApunteTipo.Cobro, SoporteEntidades.ObtenerEntidades(objEmpresa.Idempresa, enDBEntidadTipo.Banco, True)(0).Identidad, 250)

        Using frm As New ElviLin.frmApunteCrearPlan(SoporteApunte.ObtenerApuntes(objEmpresa.Idempresa, Today, Today)(0))
            Mostrar(frm)
            Campo(Of Control)(frm, "txtNroApuntes").Text = "-"
            Application.DoEvents()

            Assert.True(frm.Visible)
        End Using
    End Sub

    ''' <summary>
    ''' Con logs de apuntes (256), un cobro de un cliente se convierte en plan de dos
    ''' apuntes. El apunte nuevo del plan lleva su log en los apuntes, con su cliente como cliente, y
    ''' el historial del plan no lleva los logs de sus apuntes.
    ''' </summary>
    <Fact>
    Public Sub PlanDesdeApunte_LogsDeSusApuntesEnLosApuntes()
        Dim objEmpresa As EmpresaEntity = Sesion()
        Dim objCliente As New ClienteEntity With {.CodigoCliente = "C1", .NombreCliente = "Ana Perez", .Nifcliente = "C1X", .CuentaCliente = "430C1", .NotasCliente = String.Empty}
        SoporteClientes.AgregarCliente(objEmpresa.Idempresa, objCliente, Nothing)
        AlroVio.SistemaPreferencias.EmpresaSeleccionada.Empresa.ParametrizacionEmpresa = 256
        ApunteAgregar(objEmpresa.Idempresa, enDBApunteTipo.Cobro, SoporteEntidades.ObtenerEntidades(objEmpresa.Idempresa, enDBEntidadTipo.Banco, True)(0).Identidad, 250)

        Using frm As New ElviLin.frmPlanificacionAgregarEditarVisualizar(SoporteApunte.ObtenerApuntes(objEmpresa.Idempresa, Today, Today)(0), 2, 7, 250)
            Mostrar(frm)
            Elegir(Campo(Of MimeNix.GTComboBoxDropDownList)(frm, "cboClienteProveedor"), objCliente.Idcliente)
            Pulsar(frm, "btnAceptar")
        End Using
        Dim objPlan As PlanEntity = SoportePlanificaciones.ObtenerPlanificaciones(objEmpresa.Idempresa)(0)
        Dim objNuevo As ApunteEntity = objPlan.GetMultiApunte(True).Cast(Of ApunteEntity).Single(Function(a) a.NroVezPlanApunte = 2)

        Dim objLog As ChangeLogEntity = Assert.Single(SoporteChangeLog.ObtenerChangeLogsParaItem(enDBChangeLogArea.Apuntes, objNuevo.Idapunte).Cast(Of ChangeLogEntity))
        Assert.Contains("##**12019**## [Ana Perez]", objLog.DetalleChangeLog)
        Assert.Empty(SoporteChangeLog.ObtenerChangeLogsParaItem(enDBChangeLogArea.Planificacion, objPlan.Idplan))
    End Sub

    ''' <summary>
    ''' Con logs de apuntes (256), un cobro sin cliente se convierte en plan de dos
    ''' apuntes y el usuario le pone un cliente: el log del cambio del cobro lleva el cliente de antes
    ''' (ninguno) y el nuevo.
    ''' </summary>
    <Fact>
    Public Sub PlanDesdeApunte_ClienteNuevo_ElLogDelApunteLlevaElClienteDeAntes()
        Dim objEmpresa As EmpresaEntity = Sesion()
        Dim objCliente As New ClienteEntity With {.CodigoCliente = "C1", .NombreCliente = "Ana Perez", .Nifcliente = "C1X", .CuentaCliente = "430C1", .NotasCliente = String.Empty}
        SoporteClientes.AgregarCliente(objEmpresa.Idempresa, objCliente, Nothing)
        AlroVio.SistemaPreferencias.EmpresaSeleccionada.Empresa.ParametrizacionEmpresa = 256
        ApunteAgregar(objEmpresa.Idempresa, enDBApunteTipo.Cobro, SoporteEntidades.ObtenerEntidades(objEmpresa.Idempresa, enDBEntidadTipo.Banco, True)(0).Identidad, 250)
        Dim objApunte As ApunteEntity = SoporteApunte.ObtenerApuntes(objEmpresa.Idempresa, Today, Today)(0)

        Using frm As New ElviLin.frmPlanificacionAgregarEditarVisualizar(objApunte, 2, 7, 250)
            Mostrar(frm)
            Elegir(Campo(Of MimeNix.GTComboBoxDropDownList)(frm, "cboClienteProveedor"), objCliente.Idcliente)
            Pulsar(frm, "btnAceptar")
        End Using

        Assert.Contains(SoporteChangeLog.ObtenerChangeLogsParaItem(enDBChangeLogArea.Apuntes, objApunte.Idapunte).Cast(Of ChangeLogEntity), _
                        Function(l) l.DetalleChangeLog.Contains("##**12019**## [ ]->[Ana Perez]"))
    End Sub

    ''' <summary>El usuario agrega un cliente con su codigo, nombre y NIF.</summary>
    <Fact>
    Public Sub ClienteAgregar_RellenaYAcepta_QuedaGuardado()
        Dim objEmpresa As EmpresaEntity = Sesion()

        Using frm As New ElviLin.frmClienteAgregarEditarVisualizar(enModoPantalla.Agregar)
            Mostrar(frm)
            Campo(Of Control)(frm, "txtCodigo").Text = "CP1"
            Campo(Of Control)(frm, "txtNombre").Text = "Cliente Prueba"
            Campo(Of Control)(frm, "txtNIF").Text = "12345678Z"
            Pulsar(frm, "btnAceptar")

            Assert.Equal(ElviLin.enResultadoDePantalla.OK, frm.ResultadoDePantalla)
        End Using

        Dim objCliente As ClienteEntity = Assert.Single(SoporteClientes.ObtenerClientes(objEmpresa.Idempresa).Cast(Of ClienteEntity))
        Assert.Equal("Cliente Prueba", objCliente.NombreCliente)
        Assert.Equal("12345678Z", objCliente.Nifcliente)
        Assert.Equal("CP1", objCliente.CodigoCliente)
    End Sub

    ''' <summary>El usuario pide un respaldo en una carpeta: el archivo .bak queda escrito.</summary>
    <Fact>
    Public Sub BBDDRespaldo_EscribeElArchivo()
        Dim strCarpeta As String = IO.Path.Combine(IO.Path.GetTempPath(), "respaldo_" & Guid.NewGuid().ToString("N")) & IO.Path.DirectorySeparatorChar
        IO.Directory.CreateDirectory(strCarpeta)
        Sesion()

        Try
            Using frm As New ElviLin.frmBBDDRespaldo(False)
                Mostrar(frm)
                Campo(Of Control)(frm, "txtDirectorio").Text = strCarpeta
                Campo(Of Control)(frm, "txtNombre").Text = "Respaldo"
                Pulsar(frm, "btnAceptar")

                Assert.Equal(ElviLin.enResultadoDePantalla.OK, frm.ResultadoDePantalla)
            End Using

            Assert.True(IO.File.Exists(strCarpeta & "Respaldo.bak"), String.Join(" | ", _lsMensajes))
            Assert.True(New IO.FileInfo(strCarpeta & "Respaldo.bak").Length > 0)
        Finally
            IO.Directory.Delete(strCarpeta, True)
        End Try
    End Sub

    ''' <summary>
    ''' El usuario sobreescribe un archivo de respaldo que ya tiene un conjunto, contesta que si, y el
    ''' respaldo nuevo falla porque el catalogo no esta: el archivo sigue con su conjunto anterior.
    ''' </summary>
    <Fact>
    Public Sub BBDDRespaldo_SobreescribeYFalla_ConservaElArchivo()
        Dim strCarpeta As String = IO.Path.Combine(IO.Path.GetTempPath(), "respaldo_" & Guid.NewGuid().ToString("N")) & IO.Path.DirectorySeparatorChar
        Dim bytAnterior As Byte()
        Dim tmrPregunta As New Timer With {.Interval = 100}
        ' El usuario contesta Si a la pregunta de sobreescribir y cierra los demas mensajes.
        AddHandler tmrPregunta.Tick, Sub()
                                         For Each frmMsg As ElviLin.frmMsgBox In Application.OpenForms.OfType(Of ElviLin.frmMsgBox)().ToList()
                                             If Campo(Of Control)(frmMsg, "btnOption2").Visible Then
                                                 Pulsar(frmMsg, "btnOption1")
                                             Else
                                                 frmMsg.Close()
                                             End If
                                         Next
                                     End Sub
        IO.Directory.CreateDirectory(strCarpeta)
        Sesion()

        Try
            Using frm As New ElviLin.frmBBDDRespaldo(False)
                Mostrar(frm)
                Campo(Of Control)(frm, "txtDirectorio").Text = strCarpeta
                Campo(Of Control)(frm, "txtNombre").Text = "Respaldo"
                Pulsar(frm, "btnAceptar")
            End Using
            bytAnterior = IO.File.ReadAllBytes(strCarpeta & "Respaldo.bak")

            Using frm As New ElviLin.frmBBDDRespaldo(False)
                Mostrar(frm)
                Campo(Of Control)(frm, "txtDirectorio").Text = strCarpeta
                Campo(Of Control)(frm, "txtNombre").Text = "Respaldo"
                Elegir(Campo(Of MimeNix.GTComboBoxDropDownList)(frm, "cboSobreescribir"), 0)
                DalvoLio.SQLExpressAyuda.ExecuteSqlNonQuery("DROP DATABASE IF EXISTS `GestiónTesoreria`", "master")
                _tmrMensajes.Stop()
                tmrPregunta.Start()
                Pulsar(frm, "btnAceptar")
                tmrPregunta.Stop()
                _tmrMensajes.Start()

                Assert.NotEqual(ElviLin.enResultadoDePantalla.OK, frm.ResultadoDePantalla)
            End Using

            Assert.Equal(bytAnterior, IO.File.ReadAllBytes(strCarpeta & "Respaldo.bak"))
        Finally
            tmrPregunta.Dispose()
            IO.Directory.Delete(strCarpeta, True)
            CatalogoNuevo()
        End Try
    End Sub

    ''' <summary>
    ''' Con autentificacion TLS guardada, el usuario abre las preferencias del sistema,
    ''' borra la cuenta y acepta: se rechaza con el error junto a la cuenta.
    ''' </summary>
    <Fact>
    Public Sub PreferenciasDelSistema_TlsSinCuenta_SeRechaza()
        Sesion()
        SoporteConfigSistema.EditarConfigSistemaItem(enDBConfigSistema.SMTPServer, "smtp.ejemplo.es")
        SoporteConfigSistema.EditarConfigSistemaItem(enDBConfigSistema.SMTPPuerto, "25")
        SoporteConfigSistema.EditarConfigSistemaItem(enDBConfigSistema.SMTPAutentificacion, CInt(ElviLin.enAutentificacion.AutentificacionTls).ToString())
        SoporteConfigSistema.EditarConfigSistemaItem(enDBConfigSistema.SMTPCuenta, "tesoreria@ejemplo.es")
        SoporteConfigSistema.EditarConfigSistemaItem(enDBConfigSistema.SMTPContrasena, "clave")

        Using frm As New ElviLin.frmPreferenciasDelSistema()
            Mostrar(frm)
            Campo(Of Control)(frm, "txtSMTPCuenta").Text = String.Empty
            Pulsar(frm, "btnAceptar")

            Assert.True(frm.Visible)
            Assert.NotEqual(String.Empty, ErrorDelCampo(frm, "txtSMTPCuenta"))
        End Using
        Assert.Equal("tesoreria@ejemplo.es", SoporteConfigSistema.ObtenerConfigSistemaItem(enDBConfigSistema.SMTPCuenta))
    End Sub

    ''' <summary>
    ''' Dos empresas con un cliente C001 cada una; el usuario importa en la segunda un archivo de
    ''' apuntes con un cobro de C001: el cobro queda con el cliente C001 de la segunda empresa.
    ''' </summary>
    <Fact>
    Public Sub ApuntesImportar_CobroDeC001_QuedaConElClienteDeSuEmpresa()
        Dim strArchivo As String = IO.Path.Combine(IO.Path.GetTempPath(), "apuntes_" & Guid.NewGuid().ToString("N") & ".csv")
        SoporteClientes.AgregarCliente(Sesion().Idempresa, New ClienteEntity() With {.NombreCliente = "Cliente Uno A", .Nifcliente = "A1", .CodigoCliente = "C001", .CuentaCliente = "430A1", .NotasCliente = String.Empty}, Nothing)
        Dim objEmpresa As EmpresaEntity = Sesion()
        Dim objCliente As New ClienteEntity() With {.NombreCliente = "Cliente Uno B", .Nifcliente = "B1", .CodigoCliente = "C001", .CuentaCliente = "430B1", .NotasCliente = String.Empty}
        SoporteClientes.AgregarCliente(objEmpresa.Idempresa, objCliente, Nothing)
        IO.File.WriteAllText(strArchivo, "tipo;fecha;status;concepto;codigo;tipoe;entidad;importe" & vbCrLf & "C;20/01/2026;P;Cobro importado;C001;B;Banco;50000" & vbCrLf)

        Try
            Using frm As New ElviLin.frmImportarGenerel()
                Mostrar(frm)
                Elegir(Campo(Of MimeNix.GTComboBoxDropDownList)(frm, "cboAplicacione"), 1)
                Elegir(Campo(Of MimeNix.GTComboBoxDropDownList)(frm, "cboTipo"), 2)
                Campo(Of Control)(frm, "txtArchivo").Text = strArchivo
                Pulsar(frm, "btnAceptar")

                Assert.Equal(ElviLin.enResultadoDePantalla.OK, frm.ResultadoDePantalla)
            End Using
        Finally
            IO.File.Delete(strArchivo)
        End Try

        Dim objApunte As ApunteEntity = Assert.Single(SoporteApunte.ObtenerApuntes(objEmpresa.Idempresa, New Date(2026, 1, 1), New Date(2026, 12, 31)).Cast(Of ApunteEntity))
        Assert.Equal(objCliente.Idcliente, objApunte.Idcliente)
    End Sub

    ''' <summary>
    ''' El usuario importa en la empresa un archivo de clientes y proveedores, escrito en la
    ''' codificacion del sistema, con un cliente "Cliente Ñandú 30+60": queda con ese nombre.
    ''' </summary>
    <Fact>
    Public Sub ClientesYProveedoresImportar_NombreConEnyeYMas_QuedaTalCual()
        Dim strArchivo As String = IO.Path.Combine(IO.Path.GetTempPath(), "clientes_" & Guid.NewGuid().ToString("N") & ".csv")
        Dim objEmpresa As EmpresaEntity = Sesion()
        IO.File.WriteAllBytes(strArchivo, Text.Encoding.Default.GetBytes("tipo;codigo;nombre" & vbCrLf & "C;C005;Cliente Ñandú 30+60" & vbCrLf))

        Try
            Using frm As New ElviLin.frmImportarGenerel()
                Mostrar(frm)
                Elegir(Campo(Of MimeNix.GTComboBoxDropDownList)(frm, "cboAplicacione"), 1)
                Elegir(Campo(Of MimeNix.GTComboBoxDropDownList)(frm, "cboTipo"), 1)
                Campo(Of Control)(frm, "txtArchivo").Text = strArchivo
                Pulsar(frm, "btnAceptar")
            End Using
        Finally
            IO.File.Delete(strArchivo)
        End Try

        Assert.Equal("Cliente Ñandú 30+60", Assert.Single(SoporteClientes.ObtenerClientes(objEmpresa.Idempresa).Cast(Of ClienteEntity)).NombreCliente)
    End Sub

    ''' <summary>
    ''' El usuario importa clientes (paso 1) de un archivo escrito en la codificacion del sistema y
    ''' en el paso 2 lleva la primera columna al nombre y la segunda a las notas: el cliente queda
    ''' con "Ñandú" en el nombre y "30+60" en las notas.
    ''' </summary>
    <Fact>
    Public Sub ClientesImportarPasos_ArchivoConEnyeYMas_QuedaTalCual()
        Dim strArchivo As String = IO.Path.Combine(IO.Path.GetTempPath(), "clientes_" & Guid.NewGuid().ToString("N") & ".csv")
        Dim objEmpresa As EmpresaEntity = Sesion()
        Dim tmrPaso2 As New Timer With {.Interval = 200}
        IO.File.WriteAllBytes(strArchivo, Text.Encoding.Default.GetBytes("Nombre;Notas" & vbCrLf & "Cliente Cinco Ñandú SL;pago a 30+60 dias" & vbCrLf))
        ' El paso 2 se abre modal: el usuario asocia las columnas (nombre, notas) y acepta.
        AddHandler tmrPaso2.Tick, Sub()
                                      For Each frm2 As ElviLin.frmImportarPaso2 In Application.OpenForms.OfType(Of ElviLin.frmImportarPaso2)().ToList()
                                          tmrPaso2.Stop()
                                          For Each strColumna As String() In {({"cboImporteColumna1", "1"}), ({"cboImporteColumna2", "5"})}
                                              Dim cbo As MimeNix.GTComboBoxDropDownList = Campo(Of MimeNix.GTComboBoxDropDownList)(frm2, strColumna(0))
                                              cbo.SelectedIndex = cbo.ListItems.FindIndex(Function(it) CType(it.ItemTag, RalvoNia.ImporteCampo).ItemKey = strColumna(1))
                                          Next
                                          Pulsar(frm2, "btnAceptar")
                                      Next
                                  End Sub

        Try
            Using frm As New ElviLin.frmImportarPaso1(AlroVio.enModoImporte.Clientes)
                Mostrar(frm)
                Elegir(Campo(Of MimeNix.GTComboBoxDropDownList)(frm, "cboSeperator"), 2)
                Campo(Of Control)(frm, "txtFiloDeImportar").Text = strArchivo
                tmrPaso2.Start()
                Pulsar(frm, "btnAceptar")
            End Using
        Finally
            tmrPaso2.Dispose()
            IO.File.Delete(strArchivo)
        End Try

        Dim objCliente As ClienteEntity = Assert.Single(SoporteClientes.ObtenerClientes(objEmpresa.Idempresa).Cast(Of ClienteEntity))
        Assert.Equal("Cliente Cinco Ñandú SL", objCliente.NombreCliente)
        Assert.Equal("pago a 30+60 dias", objCliente.NotasCliente)
    End Sub

    ''' <summary>
    ''' El usuario agrega en el grupo Ventas un concepto con el nombre de uno que ya esta
    ''' en el grupo (Cuota): se rechaza con su mensaje junto al nombre y no se guarda.
    ''' </summary>
    <Fact>
    Public Sub ConceptoAgregar_NombreYaEnElGrupo_SeRechaza()
        Dim objEmpresa As EmpresaEntity = Sesion()

        Using frm As New ElviLin.frmConceptoAgregarEditarVisualizar()
            Mostrar(frm)
            Campo(Of Control)(frm, "txtNombreConcepto").Text = "Cuota"
            Dim cboGrupo As MimeNix.GTComboBoxDropDownList = Campo(Of MimeNix.GTComboBoxDropDownList)(frm, "cboConceptoGrupo")
            Elegir(cboGrupo, cboGrupo.ListItems.First(Function(it) it.NombreItem = "Ventas").ItemID)
            Pulsar(frm, "btnAceptar")

            Assert.True(frm.Visible)
            Assert.Equal(SoporteDeIdiomas.TomarTextoConArgs(33600, "Cuota"), ErrorDelCampo(frm, "txtNombreConcepto"))
        End Using
        Assert.Equal(1, SoporteConceptos.ObtenerConceptos(objEmpresa.Idempresa, True).Cast(Of ConceptoEntity).Count(Function(c) c.NombreConcepto = "Cuota"))
    End Sub

    ''' <summary>
    ''' El usuario edita el tercer banco y lo pone en la posicion 1: queda primero y los
    ''' otros siguen en su orden.
    ''' </summary>
    <Fact>
    Public Sub EntidadEditar_APosicionUno_QuedaPrimera()
        Dim objEmpresa As EmpresaEntity = Sesion()
        EntidadAgregar(objEmpresa, enDBEntidadTipo.Banco, "Banco 2", 0)
        EntidadAgregar(objEmpresa, enDBEntidadTipo.Banco, "Banco 3", 0)
        Dim objTercero As EntidadEntity = SoporteEntidades.ObtenerEntidades(objEmpresa.Idempresa, enDBEntidadTipo.Banco, False).Cast(Of EntidadEntity).Single(Function(e) e.NombreEntidad = "Banco 3")

        Using frm As New ElviLin.frmEntidadAgregarEditarVisualizar(enModoPantalla.Editar, objTercero)
            Mostrar(frm)
            Elegir(Campo(Of MimeNix.GTComboBoxDropDownList)(frm, "cboSimbolo"), 1)
            Pulsar(frm, "btnAceptar")

            Assert.Equal(ElviLin.enResultadoDePantalla.OK, frm.ResultadoDePantalla)
        End Using
        Assert.Equal({"Banco 3", "Banco", "Banco 2"}, SoporteEntidades.ObtenerEntidades(objEmpresa.Idempresa, enDBEntidadTipo.Banco, False).Cast(Of EntidadEntity).OrderBy(Function(e) e.SecuenciaEntidad).Select(Function(e) e.NombreEntidad))
    End Sub

    ''' <summary>
    ''' El usuario edita otra empresa que la seleccionada y pulsa su boton de entidades
    ''' (opcion 2): la lista que se abre muestra los bancos de esa empresa.
    ''' </summary>
    <Fact>
    Public Sub EmpresaEditar_Entidades_ListaLosBancosDeEsaEmpresa()
        Sesion()
        Dim objBeta As EmpresaEntity = PlugInsVentana.EmpresaAgregar("Beta", 1)
        EntidadAgregar(objBeta, enDBEntidadTipo.Banco, "Banco Beta", 0)
        Dim lsBancos As List(Of String) = Nothing
        Dim tmrLista As New Timer With {.Interval = 200}
        AddHandler tmrLista.Tick, Sub()
                                      For Each frmLista As ElviLin.frmEntidadListaDesdeEmpresa In Application.OpenForms.OfType(Of ElviLin.frmEntidadListaDesdeEmpresa)().ToList()
                                          lsBancos = CType(Campo(Of Control)(frmLista, "grdBancos"), Infragistics.Win.UltraWinGrid.UltraGrid).Rows.Cast(Of Infragistics.Win.UltraWinGrid.UltraGridRow).Select(Function(r) CType(r.Tag, EntidadEntity).NombreEntidad).ToList()
                                          frmLista.Close()
                                      Next
                                  End Sub

        Using frm As New ElviLin.frmEmpresaAgregarEditarVisualizar(enModoPantalla.Editar, SoporteEmpresas.ObtenerEmpresa(objBeta.Idempresa))
            Mostrar(frm)
            Assert.True(Campo(Of Control)(frm, "btnOpcion2").Visible)
            tmrLista.Start()
            Pulsar(frm, "btnOpcion2")
            tmrLista.Stop()
        End Using
        Assert.Contains("Banco Beta", lsBancos)
        Assert.DoesNotContain("Banco", lsBancos)
    End Sub

    ''' <summary>
    ''' En la lista de entidades de la empresa, con su banco y su caja, el usuario hace
    ''' doble clic en la caja: se abre la caja para editarla.
    ''' </summary>
    <Fact>
    Public Sub EntidadesDeLaEmpresa_DobleClicEnLaCaja_AbreLaCaja()
        Dim objEmpresa As EmpresaEntity = Sesion()
        EntidadAgregar(objEmpresa, enDBEntidadTipo.Caja, "Caja Chica", 0)
        Dim objAbierta As EntidadEntity = Nothing

        Using frm As New ElviLin.frmEntidadListaDesdeEmpresa(SoporteEmpresas.ObtenerEmpresa(objEmpresa.Idempresa))
            Mostrar(frm)
            ' El raton baja y hace doble clic sobre la primera fila de la caja, bajo la cabecera.
            Dim grdCajas As Control = Campo(Of Control)(frm, "grdCajas")
            Dim iCabecera As Integer = CInt(grdCajas.GetType().GetMethod("AltoCabecera", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grdCajas, Nothing))
            Dim e As New MouseEventArgs(MouseButtons.Left, 2, grdCajas.Width \ 2, iCabecera + 4, 0)
            GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grdCajas, New Object() {e})
            GetType(Control).GetMethod("OnMouseDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grdCajas, New Object() {e})
            Application.DoEvents()
            For Each frmEntidad As ElviLin.frmEntidadAgregarEditarVisualizar In Application.OpenForms.OfType(Of ElviLin.frmEntidadAgregarEditarVisualizar)().ToList()
                objAbierta = frmEntidad.Entidad
                frmEntidad.Close()
            Next
        End Using
        Assert.NotNull(objAbierta)
        Assert.Equal("Caja Chica", objAbierta.NombreEntidad)
    End Sub

    ''' <summary>
    ''' Un mensaje largo (27605) se lee entero: la etiqueta lo parte en lineas dentro de su ancho
    ''' maximo (400) y el mensaje crece hacia abajo.
    ''' </summary>
    <Fact>
    Public Sub MsgBox_TextoLargo_SeLeeEnVariasLineas()
        Using frmCorto As New ElviLin.frmMsgBox("Conceptos", "No.", ElviLin.frmMsgBox.enMsgBoxTipo.Pregunta, ElviLin.frmMsgBox.enMsgBoxBotones.SiNo),
              frmLargo As New ElviLin.frmMsgBox("Conceptos", SoporteDeIdiomas.TomarTexto(27605), ElviLin.frmMsgBox.enMsgBoxTipo.Pregunta, ElviLin.frmMsgBox.enMsgBoxBotones.SiNo)
            Dim lblCorto As Label = Campo(Of Label)(frmCorto, "lblMessage")
            Dim lblLargo As Label = Campo(Of Label)(frmLargo, "lblMessage")

            Assert.InRange(lblLargo.Width, 300, 400)
            Assert.True(lblLargo.Height >= 2 * lblCorto.Height, "alto " & lblLargo.Height & " (una linea " & lblCorto.Height & ")")
            Assert.Equal(lblLargo.Height - lblCorto.Height, frmLargo.Height - frmCorto.Height)
        End Using
    End Sub

    ''' <summary>
    ''' Los mensajes largos de la confirmacion con razon (37608, al borrar un apunte de un plan) y de
    ''' la espera (66008, la consolidacion de tesorerias) se leen enteros: la etiqueta los parte en
    ''' lineas dentro de su ancho maximo (400) y el formulario crece hacia abajo lo mismo que ella.
    ''' </summary>
    <Fact>
    Public Sub ConfirmacionYEspera_TextoLargo_SeLeeEnVariasLineas()
        Using frmCorto As New ElviLin.frmConfirmacionYRazon("Apuntes", "No.", ElviLin.frmConfirmacionYRazon.enConfirmacionYRazonTipo.EliminacionConLogs),
              frmLargo As New ElviLin.frmConfirmacionYRazon("Apuntes", SoporteDeIdiomas.TomarTexto(37608), ElviLin.frmConfirmacionYRazon.enConfirmacionYRazonTipo.EliminacionConLogs),
              frmEsperaCorto As New ElviLin.frmEspera("No."),
              frmEsperaLargo As New ElviLin.frmEspera(SoporteDeIdiomas.TomarTexto(66008))
            Dim lblCorto As Label = Campo(Of Label)(frmCorto, "lblMessage")
            Dim lblLargo As Label = Campo(Of Label)(frmLargo, "lblMessage")
            Dim lblEsperaCorto As Label = Campo(Of Label)(frmEsperaCorto, "lblMessage")
            Dim lblEsperaLargo As Label = Campo(Of Label)(frmEsperaLargo, "lblMessage")

            Assert.InRange(lblLargo.Width, 300, 400)
            Assert.True(lblLargo.Height >= 2 * lblCorto.Height, "alto " & lblLargo.Height & " (una linea " & lblCorto.Height & ")")
            Assert.Equal(lblLargo.Height - lblCorto.Height, frmLargo.Height - frmCorto.Height)
            Assert.InRange(lblEsperaLargo.Width, 300, 400)
            Assert.True(lblEsperaLargo.Height > lblEsperaCorto.Height, "alto " & lblEsperaLargo.Height & " (corto " & lblEsperaCorto.Height & ")")
            Assert.Equal(lblEsperaLargo.Height - lblEsperaCorto.Height, frmEsperaLargo.Height - frmEsperaCorto.Height)
        End Using
    End Sub

    ''' <summary>
    ''' El usuario edita la empresa, con todas sus opciones de logs marcadas, y desmarca "Logs de
    ''' planificaciones": el programa pregunta por el historial de la planificacion, borra los logs de
    ''' los planes y no los de los dias no laborables, y la empresa deja de llevar logs de planes.
    ''' </summary>
    <Fact>
    Public Sub EmpresaEditar_DesmarcaLogsDePlanificaciones_BorraSoloLosLogsDeLosPlanes()
        Dim objEmpresa As EmpresaEntity = Sesion()
        Dim iIDUsuario As Integer = AlroVio.SistemaPreferencias.UsuarioConectado.Usuario.Idusuario
        objEmpresa.ParametrizacionEmpresa = &H1FF00
        objEmpresa.PeriodosEnEstudioEmpresa = 2
        SoporteEmpresas.EditarEmpresa(objEmpresa)
        SoporteChangeLog.AgregarChangeLog(objEmpresa.Idempresa, iIDUsuario, 1, enDBChangeLogArea.Planificacion, enDBChangeLogAccionTipo.Agregar, String.Empty)
        SoporteChangeLog.AgregarChangeLog(objEmpresa.Idempresa, iIDUsuario, 1, enDBChangeLogArea.DiasNoLaborables, enDBChangeLogAccionTipo.Agregar, String.Empty)

        Using frm As New ElviLin.frmEmpresaAgregarEditarVisualizar(enModoPantalla.Editar, SoporteEmpresas.ObtenerEmpresa(objEmpresa.Idempresa))
            Mostrar(frm)
            ' El usuario abre la lista de opciones, baja hasta la opcion, la desmarca y cierra la lista.
            Dim cbcParametrizacion As MimeNix.GTComboBoxCheck = Campo(Of MimeNix.GTComboBoxCheck)(frm, "cbcParametrizacionValores")
            Dim btnLista As MimeNix.GTBoton = cbcParametrizacion.Controls.OfType(Of MimeNix.GTBoton)().First()
            Dim lstOpciones As MimeNix.GTListBoxCheck = cbcParametrizacion.Controls.OfType(Of MimeNix.GTListBoxCheck)().First()
            ClicReal(btnLista)
            lstOpciones.SelectedIndex = lstOpciones.ListItems.FindIndex(Function(it) it.NombreItem = "Logs de planificaciones")
            ClicReal(lstOpciones.Controls.OfType(Of CheckBox)().Single(Function(c) c.Visible And c.Text = "Logs de planificaciones"))
            ClicReal(btnLista)
            Pulsar(frm, "btnAceptar")

            Assert.Equal(ElviLin.enResultadoDePantalla.OK, frm.ResultadoDePantalla)
        End Using
        Assert.Contains("planificación", Assert.Single(_lsMensajes))
        Assert.Empty(SoporteChangeLog.ObtenerChangeLogsParaItem(enDBChangeLogArea.Planificacion, 1))
        Assert.Single(SoporteChangeLog.ObtenerChangeLogsParaItem(enDBChangeLogArea.DiasNoLaborables, 1))
        AlroVio.SistemaPreferencias.EmpresaSeleccionada.LlevarEmpresa(SoporteEmpresas.ObtenerEmpresa(objEmpresa.Idempresa))
        Assert.False(AlroVio.SistemaPreferencias.EmpresaSeleccionada.ParametroLogsDePlanificacion)
    End Sub

End Class
