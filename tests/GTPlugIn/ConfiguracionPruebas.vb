Imports System.Reflection
Imports System.Windows.Forms
Imports AlroVio
Imports CysaTo.EntityClasses
Imports GTAccesoCapaDatosSoporte
Imports Infragistics.Win.UltraWinGrid
Imports Xunit

''' <summary>
''' Los plug-ins de Configuración como los carga el programa: PlugInAdministrador.CargarPlugIns sobre
''' la barra de menus, la barra de herramientas y el panel de una ventana, sobre un catalogo nuevo.
''' Necesita pantalla (xvfb-run).
''' </summary>
<Collection("DALNENIA")>
Public Class ConfiguracionPruebas

    Public Sub New()
        CatalogoNuevo()
    End Sub

#Region " Ayudas "

    ''' <summary>Un usuario en un grupo nuevo que solo tiene los permisos dados.</summary>
    Private Shared Function UsuarioAgregar(ByVal strIniciales As String, ParamArray ByVal permisos() As enDBUsuarioPermiso) As UsuarioEntity
        Dim objGrupo As New UsuarioGrupoEntity()
        Dim objUsuario As New UsuarioEntity()

        objGrupo.NombreUsuarioGrupo = "Grupo " & strIniciales
        objGrupo.NotasUsuarioGrupo = String.Empty
        For Each permiso As enDBUsuarioPermiso In permisos
            objGrupo.GetMultiUsuarioGrupoUsuarioPermiso(False).AddNew.IdusuarioPermiso = permiso
        Next
        SoporteGrupodeUsuarios.AgregarUsuarioGrupo(objGrupo)
        objUsuario.NombreUsuario = "Usuario " & strIniciales
        objUsuario.InicialesUsuario = strIniciales
        objUsuario.ContrasenaUsuario = "x"
        objUsuario.EmailUsuario = String.Empty
        objUsuario.IdiomaUsuario = "es-ES"
        objUsuario.NotasUsuario = String.Empty
        objUsuario.GetMultiUsuarioUsuarioGrupo(False).AddNew.IdusuarioGrupo = objGrupo.IdusuarioGrupo
        SoporteUsuarios.AgregarUsuario(objUsuario)
        Return New UsuarioEntity(objUsuario.Idusuario)
    End Function

#End Region

    ''' <summary>
    ''' Un usuario cuyo grupo solo puede leer los grupos de usuarios entra: no ve el menu de usuarios
    ''' (ConfiguracionSeguridad*) ni el de preferencias del sistema, el grupo Mi Tesoreria entero se
    ''' oculta, y el primer menu que si ve (grupos de usuarios) queda abierto.
    ''' </summary>
    <Fact>
    Public Sub PermisoQueFalta_OcultaSuMenu()
        Dim objUsuario As UsuarioEntity = UsuarioAgregar("GRU", enDBUsuarioPermiso.ConfiguracionGruposUsuariosLectura)
        PlugInsVentana.Sesion(objUsuario, PlugInsVentana.EmpresaAgregar("Empresa Permisos", objUsuario.Idusuario))

        Using frm As New PlugInsVentana()
            frm.Show()
            ' Tras el login el programa avisa a todos los plug-ins del usuario conectado.
            frm.Administrador._CDS(Nothing, enCDS.ActUsuarioConectado, Nothing, False)
            Application.DoEvents()

            Assert.False(frm.Menu.GetItemByKey("mnuConfiguracionUsuarios").Visible)
            Assert.False(frm.Menu.GetItemByKey("mnuConfiguracionPreferenciasDelSistema").Visible)
            Assert.False(frm.Menu.Groups("mnuMiTesoreria").Visible)
            Assert.True(frm.Menu.GetItemByKey("mnuConfiguracionGruposUsuarios").Visible)
            Assert.True(frm.Menu.GetItemByKey("mnuConfiguracionMisPreferencias").Visible)
            Assert.IsType(Of GTPlugIn.ctrlPlugInConfiguracionGruposUsuarios)(frm.Panel.Controls(0))
        End Using
    End Sub

    ''' <summary>
    ''' El usuario entra y pulsa Empresas; la lista muestra las empresas activas y las
    ''' inactivas que el administra (no la inactiva de otro usuario), con la fila activa en la primera.
    ''' </summary>
    <Fact>
    Public Sub Empresas_ListaLasEmpresasDelUsuario()
        Dim objAdm As New UsuarioEntity(1)
        Dim objOtro As UsuarioEntity = UsuarioAgregar("OTR", enDBUsuarioPermiso.ConfiguracionEntidadesEmpresasLectura)
        Dim objEmpresa As EmpresaEntity = PlugInsVentana.EmpresaAgregar("Alfa", objAdm.Idusuario)
        PlugInsVentana.EmpresaAgregar("Beta", objOtro.Idusuario)
        For Each objInactiva As EmpresaEntity In {PlugInsVentana.EmpresaAgregar("Gamma", objAdm.Idusuario), PlugInsVentana.EmpresaAgregar("Delta", objOtro.Idusuario)}
            objInactiva.EsActivoEmpresa = False
            objInactiva.Save()
        Next
        PlugInsVentana.Sesion(objAdm, objEmpresa)

        Using frm As New PlugInsVentana()
            frm.Abrir("mnuConfiguracionEmpresas")

            Assert.IsType(Of GTPlugIn.ctrlPlugInConfiguracionEmpresas)(frm.Panel.Controls(0))
            Dim grid As UltraGrid = frm.Buscar(Of UltraGrid)("grdEmpresas")
            Dim lsNombres As List(Of String) = grid.Rows.Cast(Of UltraGridRow).Select(Function(r) CType(r.Tag, EmpresaEntity).NombreEmpresa).ToList()

            Assert.Equal({"Alfa", "Beta", "Gamma"}, lsNombres.OrderBy(Function(s) s))
            Assert.Equal("Alfa", CStr(grid.Rows.Cast(Of UltraGridRow).First(Function(r) CType(r.Tag, EmpresaEntity).NombreEmpresa = "Alfa").Cells("colNombre").Value))
            Assert.Same(grid.Rows(0), grid.ActiveRow)
        End Using
    End Sub

    ''' <summary>
    ''' Alfa tiene el valor "Banca" en el campo de usuario de empresas y Beta, creada
    ''' despues del campo, no tiene valor: la fila de Beta no muestra el valor de Alfa.
    ''' </summary>
    <Fact>
    Public Sub Empresas_CampoDeUsuarioSinValor_NoMuestraElDeOtraEmpresa()
        Dim objAlfa As EmpresaEntity = PlugInsVentana.EmpresaAgregar("Alfa", 1)
        Dim objCampo As New UsuarioCamposEmpresaMasterEntity()
        objCampo.NombreUsuarioCamposEmpresaMaster = "Sector"
        objCampo.NotasUsuarioCamposEmpresaMaster = String.Empty
        objCampo.EsRequeridoUsuarioCamposEmpresaMaster = False
        SoporteCamposDeUsuarios.AgregarCampoDeUsuarionEmpresa(objCampo)
        With New EmpresaEntity(objAlfa.Idempresa).GetMultiUsuarioCamposEmpresaMasterEmpresa(False)(0)
            .ValorEmpresaUsuarioCamposEmpresaMaster = "Banca"
            .Save()
        End With
        PlugInsVentana.EmpresaAgregar("Beta", 1)
        PlugInsVentana.Sesion(New UsuarioEntity(1), objAlfa)

        Using frm As New PlugInsVentana()
            frm.Abrir("mnuConfiguracionEmpresas")
            Dim grid As UltraGrid = frm.Buscar(Of UltraGrid)("grdEmpresas")

            Assert.Equal("Banca", CStr(grid.Rows.Cast(Of UltraGridRow).Single(Function(r) CType(r.Tag, EmpresaEntity).NombreEmpresa = "Alfa").Cells("colCampoDeUsuario1").Value))
            Assert.NotEqual("Banca", CStr(grid.Rows.Cast(Of UltraGridRow).Single(Function(r) CType(r.Tag, EmpresaEntity).NombreEmpresa = "Beta").Cells("colCampoDeUsuario1").Value))
        End Using
    End Sub

    ''' <summary>
    ''' Un usuario que administra los grupos pero no puede cambiarlos elige un grupo y
    ''' pulsa Supr: Eliminar esta deshabilitado y no se abre ninguna pregunta.
    ''' </summary>
    <Fact>
    Public Sub GruposUsuarios_SuprSinPermisoDeCambiar_NoAbreLaPregunta()
        Dim objUsuario As UsuarioEntity = UsuarioAgregar("ADM", enDBUsuarioPermiso.ConfiguracionGruposUsuariosLectura, enDBUsuarioPermiso.AppGrupoDeUsuarios_Admin)
        PlugInsVentana.Sesion(objUsuario, PlugInsVentana.EmpresaAgregar("Alfa", objUsuario.Idusuario))

        Using frm As New PlugInsVentana()
            frm.Abrir("mnuConfiguracionGruposUsuarios")
            ' Grupos es su primer menu: el programa le da el foco tras el login (frmAplicacion).
            frm.Administrador.FocusActualMenu()
            Dim grid As UltraGrid = frm.Buscar(Of UltraGrid)("grdGruposUsuarios")
            grid.ActiveRow = grid.Rows(0)
            GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, New Object() {New KeyEventArgs(Keys.Delete)})
            Application.DoEvents()

            Dim lsPreguntas As List(Of ElviLin.frmMsgBox) = Application.OpenForms.OfType(Of ElviLin.frmMsgBox)().ToList()
            lsPreguntas.ForEach(Sub(f) f.Close())
            Assert.Empty(lsPreguntas)
        End Using
    End Sub

    ''' <summary>
    ''' En Entidades el usuario elige un banco (sin apuntes, con otro banco activo), pulsa
    ''' Eliminar y contesta Si: el banco sale de la lista y del catalogo.
    ''' </summary>
    <Fact>
    Public Sub Entidades_EliminarConSi_BorraElBanco()
        Dim objEmpresa As EmpresaEntity = PlugInsVentana.EmpresaAgregar("Alfa", 1)
        EntidadAgregar(objEmpresa, enDBEntidadTipo.Banco, "Banco 1", 100)
        Dim objBorrar As EntidadEntity = EntidadAgregar(objEmpresa, enDBEntidadTipo.Banco, "Banco 2", 0)
        PlugInsVentana.Sesion(New UsuarioEntity(1), objEmpresa)

        Using frm As New PlugInsVentana()
            frm.Abrir("mnuConfiguracionEntidades")
            Dim grid As UltraGrid = frm.Buscar(Of UltraGrid)("grdBancos")
            frm.Buscar(Of UltraGrid)("grdCajas").ActiveRow = Nothing
            grid.ActiveRow = grid.Rows.Cast(Of UltraGridRow).Single(Function(r) CType(r.Tag, EntidadEntity).Identidad = objBorrar.Identidad)
            CType(frm.Panel.Controls(0), GTPlugIn.ctrlPlugInBase).ManejarHerramientaActivada("btnEntidadesEliminar")
            PlugInsVentana.ContestarSi()

            Assert.Equal({"Banco 1"}, grid.Rows.Cast(Of UltraGridRow).Select(Function(r) CType(r.Tag, EntidadEntity).NombreEntidad))
        End Using
        Assert.Equal({"Banco 1"}, SoporteEntidades.ObtenerEntidades(objEmpresa.Idempresa, enDBEntidadTipo.Banco, True).Cast(Of EntidadEntity).Select(Function(e) e.NombreEntidad))
    End Sub

    ''' <summary>
    ''' Con Bancos y cajas abierto, el escritorio agrega un cobro de 50 en Banco 1 (saldo
    ''' inicial 100) y avisa como tras cada alta: la fila del banco muestra el saldo de hoy, 150.
    ''' </summary>
    <Fact>
    Public Sub Entidades_CobroAgregadoEnElEscritorio_ActualizaElSaldo()
        Dim objEmpresa As EmpresaEntity = PlugInsVentana.EmpresaAgregar("Alfa", 1)
        Dim objBanco As EntidadEntity = EntidadAgregar(objEmpresa, enDBEntidadTipo.Banco, "Banco 1", 100)
        PlugInsVentana.Sesion(New UsuarioEntity(1), objEmpresa)

        Using frm As New PlugInsVentana()
            frm.Abrir("mnuConfiguracionEntidades")
            ApunteAgregar(objEmpresa.Idempresa, enDBApunteTipo.Cobro, objBanco.Identidad, 50)
            frm.Administrador._CDS(Nothing, enCDS.UpdatingApuntesDeTesorieriaDiaria, Nothing, False)

            Assert.Equal(PresentacionNumeros.GetDoubleAsMoneyString(150), CStr(frm.Buscar(Of UltraGrid)("grdBancos").Rows.Cast(Of UltraGridRow).Single().Cells("colBancosImporteActual").Value))
        End Using
    End Sub

    ''' <summary>
    ''' El usuario edita la empresa en Empresas, en su lista de entidades (opcion 2) agrega
    ''' un banco, que se guarda al momento, y cierra la empresa sin otros cambios: Bancos y cajas
    ''' muestra el banco nuevo.
    ''' </summary>
    <Fact>
    Public Sub Entidades_BancoAgregadoDesdeLaEmpresa_SaleEnLaLista()
        Dim objEmpresa As EmpresaEntity = PlugInsVentana.EmpresaAgregar("Alfa", 1)
        EntidadAgregar(objEmpresa, enDBEntidadTipo.Banco, "Banco 1", 100)
        PlugInsVentana.Sesion(New UsuarioEntity(1), objEmpresa)

        Using frm As New PlugInsVentana()
            frm.Abrir("mnuConfiguracionEmpresas")
            CType(frm.Panel.Controls(0), GTPlugIn.ctrlPlugInBase).ManejarHerramientaActivada("btnEmpresasEditar")
            Dim frmEmpresa As ElviLin.frmEmpresaAgregarEditarVisualizar = Application.OpenForms.OfType(Of ElviLin.frmEmpresaAgregarEditarVisualizar)().Single()
            EntidadAgregar(objEmpresa, enDBEntidadTipo.Banco, "Banco 2", 0)
            frmEmpresa.Close()
            Application.DoEvents()
            frm.Pulsar("mnuConfiguracionEntidades")

            Assert.Contains("Banco 2", frm.Buscar(Of UltraGrid)("grdBancos").Rows.Cast(Of UltraGridRow).Select(Function(r) CType(r.Tag, EntidadEntity).NombreEntidad))
        End Using
    End Sub

    ''' <summary>
    ''' En Alarmas el usuario elige una alarma, pulsa Eliminar y contesta Si: la alarma
    ''' sale de la lista y del catalogo.
    ''' </summary>
    <Fact>
    Public Sub Alarmas_EliminarConSi_BorraLaAlarma()
        Dim objEmpresa As EmpresaEntity = PlugInsVentana.EmpresaAgregar("Alfa", 1)
        Dim objAlarma As New AlarmaEntity()
        objAlarma.IdalarmaIcon = 1
        objAlarma.IdalarmaTipo = enDBAlarmaTipo.TodasLasEntidades
        objAlarma.IdalarmaGrupo = 1
        objAlarma.NombreAlarma = "Saldo bajo"
        objAlarma.NivelAlarma = 100
        objAlarma.NotasAlarma = String.Empty
        SoporteAlarmas.AgregarAlarma(objEmpresa.Idempresa, objAlarma)
        PlugInsVentana.Sesion(New UsuarioEntity(1), objEmpresa)

        Using frm As New PlugInsVentana()
            frm.Abrir("mnuConfiguracionAlarmas")
            Dim grid As UltraGrid = frm.Buscar(Of UltraGrid)("grdAlarmas")
            grid.ActiveRow = grid.Rows.Cast(Of UltraGridRow).Single()
            CType(frm.Panel.Controls(0), GTPlugIn.ctrlPlugInBase).ManejarHerramientaActivada("btnAlarmasEliminar")
            PlugInsVentana.ContestarSi()

            Assert.Equal(0, grid.Rows.Count)
        End Using
        Assert.Equal(0, SoporteAlarmas.ObtenerAlarmas(objEmpresa.Idempresa, False).Count)
    End Sub

    ''' <summary>
    ''' En Usuarios el administrador elige a otro usuario, pulsa Eliminar y contesta Si:
    ''' el usuario sale de la lista y queda borrado en el catalogo.
    ''' </summary>
    <Fact>
    Public Sub Usuarios_EliminarConSi_BorraElUsuario()
        Dim objOtro As UsuarioEntity = UsuarioAgregar("OTR", enDBUsuarioPermiso.ConfiguracionGruposUsuariosLectura)
        PlugInsVentana.Sesion(New UsuarioEntity(1), PlugInsVentana.EmpresaAgregar("Alfa", 1))

        Using frm As New PlugInsVentana()
            frm.Abrir("mnuConfiguracionUsuarios")
            Dim grid As UltraGrid = frm.Buscar(Of UltraGrid)("grdUsuarios")
            grid.ActiveRow = grid.Rows.Cast(Of UltraGridRow).Single(Function(r) CType(r.Tag, UsuarioEntity).Idusuario = objOtro.Idusuario)
            CType(frm.Panel.Controls(0), GTPlugIn.ctrlPlugInBase).ManejarHerramientaActivada("btnUsuariosEliminar")
            PlugInsVentana.ContestarSi()

            Assert.DoesNotContain(objOtro.Idusuario, grid.Rows.Cast(Of UltraGridRow).Select(Function(r) CType(r.Tag, UsuarioEntity).Idusuario))
        End Using
        Assert.True(New UsuarioEntity(objOtro.Idusuario).EsBorradoUsuario)
    End Sub

End Class
