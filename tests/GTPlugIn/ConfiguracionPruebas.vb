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
    ''' Trabajo C1-C4: el usuario entra y pulsa Empresas; la lista muestra las empresas activas y las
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
            frm.Show()
            ' Tras el login el programa avisa a todos los plug-ins del usuario conectado.
            frm.Administrador._CDS(Nothing, enCDS.ActUsuarioConectado, Nothing, False)
            frm.Pulsar("mnuConfiguracionEmpresas")

            Assert.IsType(Of GTPlugIn.ctrlPlugInConfiguracionEmpresas)(frm.Panel.Controls(0))
            Dim grid As UltraGrid = frm.Buscar(Of UltraGrid)("grdEmpresas")
            Dim lsNombres As List(Of String) = grid.Rows.Cast(Of UltraGridRow).Select(Function(r) CType(r.Tag, EmpresaEntity).NombreEmpresa).ToList()

            Assert.Equal({"Alfa", "Beta", "Gamma"}, lsNombres.OrderBy(Function(s) s))
            Assert.Equal("Alfa", CStr(grid.Rows.Cast(Of UltraGridRow).First(Function(r) CType(r.Tag, EmpresaEntity).NombreEmpresa = "Alfa").Cells("colNombre").Value))
            Assert.Same(grid.Rows(0), grid.ActiveRow)
        End Using
    End Sub

End Class
