Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports AlroVio
Imports CysaTo.EntityClasses
Imports GTAccesoCapaDatosSoporte
Imports GTAdministradores
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win.UltraWinToolbars

''' <summary>
''' Una ventana con lo que frmAplicacion da a PlugInAdministrador: la cabecera, la barra de menus con
''' sus grupos y elementos (las claves MENUGRUPO_* y MENUITEM_* del administrador), la barra de
''' herramientas con una herramienta por clave HER_* de los plug-ins, y el panel que los muestra.
''' Los plug-ins se cargan con PlugInAdministrador.CargarPlugIns. Necesita pantalla (xvfb-run).
''' </summary>
Friend Class PlugInsVentana
    Inherits Form

    Public ReadOnly Menu As New UltraExplorerBar()
    Public ReadOnly Panel As New Panel()
    Public ReadOnly Administrador As New PlugInAdministrador()

    Public Sub New()
        Dim herramientas As New UltraToolbarsManager()
        Dim cabecera As New MimeNix.GTPlugInHeader()
        Dim lsClaves As List(Of String)

        Me.Width = 1200
        Me.Height = 800
        Menu.Dock = DockStyle.Left
        Panel.Dock = DockStyle.Fill
        cabecera.Dock = DockStyle.Top
        Me.Controls.Add(Panel)
        Me.Controls.Add(cabecera)
        Me.Controls.Add(Menu)

        lsClaves = Constantes(GetType(PlugInAdministrador), "MENUITEM_")
        For Each strGrupo As String In Constantes(GetType(PlugInAdministrador), "MENUGRUPO_")
            Dim grupo As New UltraExplorerBarGroup(strGrupo)
            Menu.Groups.Add(grupo)
            For Each strItem As String In lsClaves.Where(Function(c) c.StartsWith(strGrupo))
                grupo.Items.Add(strItem, strItem)
            Next
        Next
        For Each tipo As Type In GetType(GTPlugIn.ctrlPlugInBase).Assembly.GetTypes()
            For Each strClave As String In Constantes(tipo, "HER_")
                If herramientas.Tools.Item(strClave) Is Nothing Then herramientas.Tools.Add(New ButtonTool(strClave))
            Next
        Next

        Textos()
        Administrador.CargarPlugIns(cabecera, Menu, herramientas, Panel)
    End Sub

    ''' <summary>
    ''' Los textos que el programa lleva junto a su .exe (Resources\GestionTesoreria.resources, que la
    ''' compilacion deja junto a las pruebas) y su nombre base, como Aplicacion.Main. SoporteDeIdiomas
    ''' guarda su lector por proceso: se olvida si se creo con otro nombre base.
    ''' </summary>
    Public Shared Sub Textos()
        If MitaVo.SoporteDeIdiomas.CulturaNombreBase <> "GestionTesoreria" Then
            MitaVo.SoporteDeIdiomas.CulturaNombreBase = "GestionTesoreria"
            For Each strCampo As String In {"_resManager", "_culInfo"}
                GetType(MitaVo.SoporteDeIdiomas).GetField(strCampo, BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, Nothing)
            Next
        End If
    End Sub

    Private Shared Function Constantes(ByVal tipo As Type, ByVal strPrefijo As String) As List(Of String)
        Return tipo.GetFields(BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static Or BindingFlags.DeclaredOnly) _
            .Where(Function(f) f.IsLiteral AndAlso f.FieldType Is GetType(String) AndAlso f.Name.StartsWith(strPrefijo)) _
            .Select(Function(f) CStr(f.GetRawConstantValue())).ToList()
    End Function

    ''' <summary>
    ''' La ventana se muestra, avisa a los plug-ins del usuario conectado (como el programa tras el
    ''' login) y pulsa strItem.
    ''' </summary>
    Public Sub Abrir(ByVal strItem As String)
        Me.Show()
        Administrador._CDS(Nothing, enCDS.ActUsuarioConectado, Nothing, False)
        Pulsar(strItem)
    End Sub

    ''' <summary>El usuario pulsa el elemento del menu.</summary>
    Public Sub Pulsar(ByVal strItem As String)
        Menu.GetItemByKey(strItem).Group.Expanded = True
        Menu.GetItemByKey(strItem).Active = True
        Application.DoEvents()
    End Sub

    ''' <summary>El usuario contesta Si (el primer boton) en la pregunta que el plug-in abrio.</summary>
    Public Shared Sub ContestarSi()
        Dim frmPregunta As ElviLin.frmMsgBox = Application.OpenForms.OfType(Of ElviLin.frmMsgBox)().Single()
        GetType(Control).GetMethod("OnMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frmPregunta.Controls.Find("btnOption1", True).Single(), New Object() {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
        Application.DoEvents()
    End Sub

    ''' <summary>El plug-in que el panel muestra y su control de nombre strNombre.</summary>
    Public Function Buscar(Of T As Control)(ByVal strNombre As String) As T
        Return CType(Panel.Controls(0).Controls.Find(strNombre, True).Single(), T)
    End Function

    ''' <summary>
    ''' Una empresa como la agrega frmEmpresaAgregarEditarVisualizar, con el usuario dado como su
    ''' administrador.
    ''' </summary>
    Public Shared Function EmpresaAgregar(ByVal strNombre As String, ByVal intIDUsuario As Integer) As EmpresaEntity
        Dim objEmpresa As New EmpresaEntity()

        objEmpresa.NombreEmpresa = strNombre
        objEmpresa.Nifempresa = "B" & strNombre.Length.ToString("00000000")
        objEmpresa.EsActivoEmpresa = True
        objEmpresa.MonedaEmpresa = "EUR"
        objEmpresa.ParametrizacionEmpresa = 0
        objEmpresa.FechaPeriodoInicialEmpresa = New Date(2026, 1, 1)
        objEmpresa.PeriodosHistoricosEmpresa = 1
        objEmpresa.PeriodosEnEstudioEmpresa = 1
        objEmpresa.NotasEmpresa = String.Empty
        objEmpresa.TiempoUltimoControlPeriodoEmpresa = New Date(2026, 1, 1)
        With objEmpresa.GetMultiEmpresaUsuario(False).AddNew
            .Idusuario = intIDUsuario
            .EsEmpresaAdministrador = True
        End With
        SoporteEmpresas.AgregarEmpresa(objEmpresa, Nothing)
        Return objEmpresa
    End Function

    ''' <summary>
    ''' La sesion del programa tras el login: el usuario conectado, su idioma, su empresa y el periodo
    ''' actual, que frmAplicacion.ActualizarPeriod pone en el primer dia del periodo de la empresa.
    ''' </summary>
    Public Shared Sub Sesion(ByVal objUsuario As UsuarioEntity, ByVal objEmpresa As EmpresaEntity)
        SistemaPreferencias.UsuarioConectado.LlevarUsuario(objUsuario)
        Textos()
        MitaVo.SoporteDeIdiomas.LlevarActualInfoCultura(SistemaPreferencias.UsuarioConectado.Usuario.IdiomaUsuario)
        SistemaPreferencias.EmpresaSeleccionada.LlevarEmpresa(SoporteEmpresas.ObtenerEmpresa(objEmpresa.Idempresa))
        SistemaPreferencias.ActualPeriodo = New TesoreriaPeriodo(objEmpresa.FechaPeriodoInicialEmpresa, SistemaPreferencias.EmpresaSeleccionada.Empresa)
    End Sub

End Class
