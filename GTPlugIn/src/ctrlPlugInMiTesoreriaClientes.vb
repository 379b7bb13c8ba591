Option Explicit On
Option Strict On

Imports System.Windows.Forms

Imports Infragistics.Win.UltraWinGrid

Imports CysaTo
Imports CysaTo.EntityClasses
Imports CysaTo.CollectionClasses
Imports GTAccesoCapaDatosSoporte
Imports AlroVio
Imports ElviLin
Imports DorraVik
Imports RalvoNia
Imports RalvoNia.SelectorColumna


Public Class ctrlPlugInMiTesoreriaClientes
    Inherits ctrlPlugInBase


#Region "Globals"

    Private Enum enActualPantallaAccion
        Nada = 0
        Agregar = 1
        Editar = 2
        Visualizar = 3
        Eliminar = 4
        Buscar = 5
        Importar = 6
        VisualizarLogs = 7
    End Enum
#End Region


#Region "Herramientas key"
    Private Const HER_ClientesAgregar As String = "btnClientesAgregar"
    Private Const HER_ClientesBuscar As String = "btnClientesBuscar"
    Private Const HER_ClientesEditar As String = "btnClientesEditar" 'y visualizar
    Private Const HER_ClientesEliminar As String = "btnClientesEliminar"
    Private Const HER_ClientesImportar As String = "btnClientesImportar"
    Private Const HER_ClientesVisualizar As String = "btnClientesVisualizar" 'lo mismo que editar    
    Private Const HER_ClientesVisualizarLogs As String = "btnClientesVisualizarLogs"
    Private Const HER_ClientesMostrarEliminados As String = "btnClientesMostrarEliminados"
    Private Const HER_ClientesCancelarBuscar As String = "btnHiddenTop"
#End Region

#Region "Controles dibujo"
    Private _grdClientes As UltraGrid = Nothing
    Private _selectorColumnaClientes As RalvoNia.SelectorColumna = Nothing
#End Region

#Region "Constantes Titulare, Codigo, Nombre, etc"
    Private Const COL_Nombre As String = "colNombre"
    Private Const COL_Codigo As String = "ColCodigo"
    Private Const COL_NIF As String = "ColNIF"
    Private Const COL_Cuenta As String = "ColCuenta"

    Private Const COL_Notas As String = "colNotas"
    Private Const COL_CampoDeUsuario As String = "colCampoDeUsuario" 'mas numero
    Private Const COL_EsBorrado As String = "colEsBorrado"
#End Region

#Region "Control Background Skin"
    Private _fondoDeControl As DorraVik.BackgroundSkinPlugIn = Nothing
#End Region

#Region "Busqueda "
    Private _dicCriterioBusqueda As Dictionary(Of String, Object) = Nothing
#End Region

#Region "Estado de data "
    Private _bMostrarEliminadosChecked As Boolean = False
#End Region

#Region "Actual pantalla"
    ''' <summary>
    ''' Only one dialog is tracked. _actualPantallaAccion tells _FormClosed which post-close step to
    ''' run for it.
    ''' </summary>
    Private _frmActualPantalla As Form = Nothing
    Private _actualPantallaAccion As enActualPantallaAccion = enActualPantallaAccion.Nada
#End Region


#Region "Constructor"
    Public Sub New()
        'agrega el codigo que se pide para el inicioar componentes
        InitializeComponent()

        Me.Dock = DockStyle.Fill

        ' The grid must exist before its event handlers are attached, so InicializarGrids runs
        ' before InicializarEventosDeControles.
        InicializarHerramientas()
        InicializarFondoDeControl()
        InicializarTitulos()
        InicializarCDS()
        InicializarGrids()
        InicializarControles()
        InicializarEventosDeControles()

        Me.EsInicializar = True 'hasta que no termine esto no auto ejecuta el cambio de usuario
    End Sub
#End Region


#Region "Inicializar"
    Private Sub InicializarHerramientas()
        _lsToolbarElementKey.Add(HER_ClientesAgregar)
        _lsToolbarElementKey.Add(HER_ClientesBuscar)
        _lsToolbarElementKey.Add(HER_ClientesEditar)
        _lsToolbarElementKey.Add(HER_ClientesEliminar)
        _lsToolbarElementKey.Add(HER_ClientesMostrarEliminados)
        _lsToolbarElementKey.Add(HER_ClientesVisualizar)
        _lsToolbarElementKey.Add(HER_ClientesImportar)
        _lsToolbarElementKey.Add(HER_ClientesVisualizarLogs)

        _lsToolbarElementKey.Add(HER_ClientesCancelarBuscar)
    End Sub

    Private Sub InicializarFondoDeControl()
        _fondoDeControl = New DorraVik.BackgroundSkinPlugIn
        _fondoDeControl.BackgroundDefineBox(True, Me.Size, 0, -1, 0, -1)
        Me.ControlBackgroundPaint = _fondoDeControl

    End Sub


    Private Sub InicializarTitulos()
        'cuando se abre el titulo no tiene el "text" entonces se lo pone con el idioma cuando esta as
        Me.HeaderImageLarge = My.Resources.Cliente_48x48
        Me.HeaderImageSmall = My.Resources.Cliente_16x16
    End Sub


    Private Sub InicializarCDS()
        Me.AgregarCDS(enCDS.CDS_ActIdioma, New CDSEscribo(AddressOf _CDS_ActIdioma))
        Me.AgregarCDS(enCDS.CDS_ActUsuarioConectado, New CDSEscribo(AddressOf _CDS_ActUsuarioConectado_ActEmpresaCambiar))
        Me.AgregarCDS(enCDS.CDS_ActEmpresaSelCambiar, New CDSEscribo(AddressOf _CDS_ActUsuarioConectado_ActEmpresaCambiar))

        Me.AgregarCDS(enCDS.CDS_ActPlugInPantallaAbierta, New CDSEscribo(AddressOf _CDS_ActPlugInPantallaAbierta))

        Me.AgregarCDS(enCDS.CDS_ModCampoDeUsusarioCliente, New CDSEscribo(AddressOf _CDS_ModCampoDeUsusarioCliente))
        Me.AgregarCDS(enCDS.CDS_ModEmpresaAct, New CDSEscribo(AddressOf _CDS_ModEmpresaAct))
        Me.AgregarCDS(enCDS.CDS_ModClientes, New CDSEscribo(AddressOf _CDS_ModClientes))

        Me.AgregarCDS(enCDS.CDS_ModUsuarioActPermisos, New CDSEscribo(AddressOf _CDS_ModUsuarioActPermisos))
        Me.AgregarCDS(enCDS.CDS_ModUsuarioActPresentacionVisual, New CDSEscribo(AddressOf _CDS_ModUsuarioActPresentacionVisual))
    End Sub

    Private Sub InicializarGrids()
        _grdClientes = GridSkinPlugIn.GridSkinNormal( _
            Me.Controls, _
            Me.Size, "grdClientes", 0, 53, 0)

        _selectorColumnaClientes = New RalvoNia.SelectorColumna(_grdClientes)

        Me.AgregarGridWatch(_grdClientes)
    End Sub


    Private Sub InicializarControles()

    End Sub

    Private Sub InicializarEventosDeControles()
        AddHandler _grdClientes.AfterRowActivate, AddressOf _gridAfterRowActivate
        AddHandler _grdClientes.KeyDown, AddressOf _gridAlarmasKeyDown
        AddHandler _grdClientes.DoubleClickRow, AddressOf _gridDoubleClickRow

    End Sub


    Private Sub LlevarTexto()
        Dim row As UltraGridRow = Nothing
        Dim cliente As ClienteEntity = Nothing

        'Nombre plugin
        Me.HeaderName = MitaVo.SoporteDeIdiomas.TomarTexto(4205) 'clientes

        'titulares del grid 
        _grdClientes.DisplayLayout.Bands(0).Columns(COL_Codigo).Header.Caption = MitaVo.SoporteDeIdiomas.TomarTexto(12008)
        _grdClientes.DisplayLayout.Bands(0).Columns(COL_Codigo).Header.ToolTipText = MitaVo.SoporteDeIdiomas.TomarTexto(25403)
        '"Descripción larga"

        _grdClientes.DisplayLayout.Bands(0).Columns(COL_NIF).Header.Caption = MitaVo.SoporteDeIdiomas.TomarTexto(10016)
        _grdClientes.DisplayLayout.Bands(0).Columns(COL_NIF).Header.ToolTipText = MitaVo.SoporteDeIdiomas.TomarTexto(10016)

        _grdClientes.DisplayLayout.Bands(0).Columns(COL_Cuenta).Header.Caption = MitaVo.SoporteDeIdiomas.TomarTexto(12028)
        _grdClientes.DisplayLayout.Bands(0).Columns(COL_Cuenta).Header.ToolTipText = MitaVo.SoporteDeIdiomas.TomarTexto(15004)

        _grdClientes.DisplayLayout.Bands(0).Columns(COL_Nombre).Header.Caption = MitaVo.SoporteDeIdiomas.TomarTexto(12015)
        _grdClientes.DisplayLayout.Bands(0).Columns(COL_Nombre).Header.ToolTipText = MitaVo.SoporteDeIdiomas.TomarTexto(25400)

        _grdClientes.DisplayLayout.Bands(0).Columns(COL_Notas).Header.Caption = MitaVo.SoporteDeIdiomas.TomarTexto(12014)
        _grdClientes.DisplayLayout.Bands(0).Columns(COL_Notas).Header.ToolTipText = MitaVo.SoporteDeIdiomas.TomarTexto(25401)

        _grdClientes.DisplayLayout.Bands(0).Columns(COL_EsBorrado).Header.Caption = MitaVo.SoporteDeIdiomas.TomarTexto(12000)
        _grdClientes.DisplayLayout.Bands(0).Columns(COL_EsBorrado).Header.ToolTipText = MitaVo.SoporteDeIdiomas.TomarTexto(25402)

        ' Every row's Tag must hold its ClienteEntity. The EsBorrado text is taken from it again
        ' here so it follows the current language.
        For Each row In _grdClientes.Rows
            cliente = CType(row.Tag, ClienteEntity)

            'esborrado
            row.Cells(COL_EsBorrado).Value = AyudaGeneral.ObtenerBooleanComoString(cliente.EsBorradoCliente)
        Next

        'seleccion de columna
        _selectorColumnaClientes.LlevatTexto(COL_Nombre, MitaVo.SoporteDeIdiomas.TomarTexto(12015))
        _selectorColumnaClientes.LlevatTexto(COL_Codigo, MitaVo.SoporteDeIdiomas.TomarTexto(12008))
        _selectorColumnaClientes.LlevatTexto(COL_NIF, MitaVo.SoporteDeIdiomas.TomarTexto(10016))
        _selectorColumnaClientes.LlevatTexto(COL_Cuenta, MitaVo.SoporteDeIdiomas.TomarTexto(12028))
        _selectorColumnaClientes.LlevatTexto(COL_Notas, MitaVo.SoporteDeIdiomas.TomarTexto(12014))

    End Sub

    Private Sub LlevarEstiloTexto()
        'el idioma.  Puede cambiar el estilo del texto
        GridSkinBase.LlevarGridAltura(_grdClientes)

        Me.Invalidate()
    End Sub

    Private Sub _CDS_ActIdioma(ByVal data As Object)
        LlevarTexto()

        'el estilo no porque en idioma no cambiar el estilo del texto
    End Sub

    ''' <summary>
    ''' User fields belong to a company, so the columns are rebuilt before the data is loaded.
    ''' LlevarTexto must come after both, because it sets captions on columns that only exist once
    ''' they are built.
    ''' </summary>
    Private Sub _CDS_ActUsuarioConectado_ActEmpresaCambiar(ByVal data As Object)
        Me.InicializarGridColumnasClientes()
        Me.ActualizarDataDelGridClientes(False) 'no puedo evitar reseleccionar el activo si no existe, entonces no importa
        Me.LlevarTexto()
        Me.LlevarEstiloTexto()
    End Sub

    Private Sub _CDS_ActPlugInPantallaAbierta(ByVal data As Object)
        Me.PlugInPantallaAbierta = CBool(data)
        Me.ActualizarHabilitacionYTooltipsParaHerramientas()
    End Sub

    Private Sub _CDS_ModCampoDeUsusarioCliente(ByVal data As Object)
        Dim clienteID As Integer = -1

        If Not _grdClientes.ActiveRow Is Nothing Then
            clienteID = CType(_grdClientes.ActiveRow.Tag, ClienteEntity).Idcliente
        End If

        ' The active client id is read before the columns are rebuilt, because
        ' InicializarGridColumnasClientes replaces the grid's data source and the active row with
        ' it.
        Me.InicializarGridColumnasClientes()
        Me.ActualizarDataDelGridClientes(True, clienteID)
        Me.LlevarTexto()
        Me.LlevarEstiloTexto()
    End Sub

    Private Sub _CDS_ModEmpresaAct(ByVal data As Object)
        'como el cambio de empresa no afecta al contenido del grid, solo al permiso de log, pues solo actualizo
        'las herramientas
        Me.ActualizarHabilitacionYTooltipsParaHerramientas()
    End Sub


    ''' <summary>
    ''' data is a client id, or -1 when no client should be reselected. Any add, edit or delete
    ''' elsewhere ends up here, and LlevarTexto rewrites the localized EsBorrado text of the
    ''' reloaded rows.
    ''' </summary>
    Private Sub _CDS_ModClientes(ByVal data As Object)
        'no me pasa notificacion si es un nuevo o no asi que da lo mismo que sea un cliente agregado, eliminado o editado
        'actualizo
        Me.ActualizarDataDelGridClientes(True, CInt(data))
        Me.LlevarTexto()
    End Sub

    Private Sub _CDS_ModUsuarioActPermisos(ByVal data As Object)
        Me.ActualizarHabilitacionYTooltipsParaHerramientas()
    End Sub

    Private Sub _CDS_ModUsuarioActPresentacionVisual(ByVal data As Object)
        Me.LlevarEstiloTexto()
    End Sub
#End Region


#Region "Actualizar estado herramientas "
    ''' <summary>
    ''' This recomputes every tool's enabled state and tooltips from the permissions, the grid rows,
    ''' the active row and whether a dialog is open. Every Permite flag is false while any plug-in
    ''' dialog is open, which is what limits the panel to one tracked dialog at a time.
    ''' </summary>
    Protected Overrides Sub ActualizarHabilitacionYTooltipsParaHerramientas()
        '/******************************************************
        'texto hay, hay activo, es borrado
        '1. Agregar                         :   USUARIO
        '2. Buscar                         
        '3. Editar                          :   - el usuario especial puede si es papa,
        '                                                 sino no puede editar borrados
        '                                             - Si no tiene permisos solo puede visualizar
        '4. Eliminar, papa, no esta borrado :  USUARIO y que no sea un usuario especial con suficientes
        '5. Visualizar 

        'tengo ver tambien que el log solo es para si es usuario especial o si la empresa tiene un 
        'parametro para visualizar los logs, aunque el usuario tenga permisos. 

        'si el usuario no tiene la empresa on entonces hago que no le salga el boton de visualizar el log
        '(como en versiones anteriores)...el acceso a los Logs es tanto por boton en las compras como 
        'por log en el import para la compra asi que me llamaria mas al error si no veo el log del


        Dim bHayActivo As Boolean = False
        Dim bActivoEsBorrado As Boolean = False
        Dim bMainButtonEnabled As Boolean = False

        Dim bSubButtonEnabled As Boolean = False
        Dim strMainButtonTooltipText As String = String.Empty
        Dim strMainButtonTooltipText2 As String = String.Empty


        '1. Me fijo si puedo editar la solapa :  
        'una solapa se puede visualizar si no estoy editando el dash y en cuanto a permisos cuando estoy en
        'configuracion

        '/*******************************************
        'primero viendo si es no es visualizacion
        '/*******************************************
        If Not Me.EsVisible Or Me.IsLoading Then
            Exit Sub
        End If


        Dim usuario As UsuarioConectado = SistemaPreferencias.UsuarioConectado

        ' Despite its name, this is only true when the grid has any rows at all. Whether a row is
        ' actually active is held in bSubButtonEnabled.
        bHayActivo = _grdClientes.Rows.Count > 0

        '1- esta el boton ACTIVO y hay alguna fila seleccionada
        bSubButtonEnabled = (Not _grdClientes.ActiveRow Is Nothing)



        '2. si no hay ninguna fila seleccionada mando tooltip Select. de un cliente en el grid
        If bSubButtonEnabled Then
            'veo si es borrada o no
            bActivoEsBorrado = CType(_grdClientes.ActiveRow.Tag, ClienteEntity).EsBorradoCliente

        End If


        '3. Agregar
        If (usuario.UsuarioTienePermisos(enDBUsuarioPermiso.PermisoClientes_Propietario_PapaGod_AgregarEditarEliminarClientes) Or _
            usuario.UsuarioTienePermisos(enDBUsuarioPermiso.[SOLO_IsError_ESPECIAL])) Then


            bMainButtonEnabled = True

            'si no hay moneda 
            'la empresa que este activa esta activa.  
            PermiteAgregar = Not Me.PlugInPantallaAbierta

            strMainButtonTooltipText = MitaVo.SoporteDeIdiomas.TomarTexto(11000) '"11000=Agrega un nuevo cliente."

            'el tooltip depende de si no hay empresa para agregar o no puedo cambiar empresa
            strMainButtonTooltipText2 = String.Empty
            If Me.PlugInPantallaAbierta Then
                'si no puede cambiar
                strMainButtonTooltipText2 = MitaVo.SoporteDeIdiomas.TomarTexto(14000) 'no puede ejecutar esto porque existe un dialogo abierto
            End If

        Else
            bMainButtonEnabled = False
            PermiteAgregar = False

            strMainButtonTooltipText = String.Empty
            strMainButtonTooltipText2 = String.Empty
        End If
        ActualizarHabilitacionYTooltipsParaHerramientas(HER_ClientesAgregar, bMainButtonEnabled, PermiteAgregar, strMainButtonTooltipText, strMainButtonTooltipText2, _
                                                        Shortcut.F3)

        '4. Buscar. Habilitado si:
        'hay activo o ejecutado o me indica que no puedo buscar (o estoy buscando)
        'o no estoy en buscar

        bMainButtonEnabled = True
        ' Search stays available while already in search mode even when the result is empty, so a
        ' search that found nothing can still be changed. Outside search mode it needs at least
        ' one row.
        PermiteBuscar = (Not Me.PlugInPantallaAbierta) And (bHayActivo Or Me.EsEnModoBuscar)

        strMainButtonTooltipText = MitaVo.SoporteDeIdiomas.TomarTexto(24200) '"5=Buscar clientes"

        'la cuenta es distinta (es un solo grupo)
        strMainButtonTooltipText2 = String.Empty
        If Not bHayActivo And Not Me.EsEnModoBuscar Then
            strMainButtonTooltipText2 = MitaVo.SoporteDeIdiomas.TomarTexto(14001) 'no puede trabajar si no hay empresa abierta .  La seleccione desde la solapa empresa.
        ElseIf Me.PlugInPantallaAbierta Then
            'si no puede cambiar
            strMainButtonTooltipText2 = MitaVo.SoporteDeIdiomas.TomarTexto(14000) 'no puede ejecutar esto porque existe un dialogo abierto
        End If
        ActualizarHabilitacionYTooltipsParaHerramientas(HER_ClientesBuscar, bMainButtonEnabled, PermiteBuscar, strMainButtonTooltipText, strMainButtonTooltipText2, _
                                                        Shortcut.F5)


        '2. Editar y visualizar 
        'visualizar esta habilitiado si puedo editar (seleccione un activo) o visualizar (el boton esta habilitado si hay cuenta seleccionada) o si el grupo 
        'esta borrado  (si tiene permisos lo edita sino lo visualiza)
        '3. editar.  Te vacia activarse con el common state:  Tienes permisos de edicion o
        '    si es usuario especial.  Si no lo desactiva y visualizar se activa. Si presiono en visulizar 
        '    carga el item con el habilitado desactivado
        If usuario.UsuarioTienePermisos(enDBUsuarioPermiso.PermisoClientes_Propietario_PapaGod_AgregarEditarEliminarClientes) Then
            'tiene permisos de editar: es un usuario especial o un fulano de tal                         
            bMainButtonEnabled = True
            ' Deleted clients can never be edited from this panel, even with full permission.
            ' Users without that permission get Visualizar instead, which does accept deleted
            ' rows.
            PermiteEditar = (Not Me.PlugInPantallaAbierta) And bHayActivo And bSubButtonEnabled And Not bActivoEsBorrado
            strMainButtonTooltipText = MitaVo.SoporteDeIdiomas.TomarTexto(24201) '"Edita la información de los clientes y/o de la solapa"

            'la cuenta es distinta (es un solo grupo)
            strMainButtonTooltipText2 = String.Empty
            ' The second tooltip gives only the first reason that applies, checked in this order:
            ' no rows, no active row, deleted row, dialog open.
            If Not bHayActivo Then
                strMainButtonTooltipText2 = MitaVo.SoporteDeIdiomas.TomarTexto(14001) 'no puede trabajar si no hay empresa abierta .  La seleccione desde la solapa empresa.
            ElseIf Not bSubButtonEnabled Then
                strMainButtonTooltipText2 = MitaVo.SoporteDeIdiomas.TomarTexto(14002) 'no puede trabajar si no hay cuenta seleccionada.  Seleccione una cuena.
            ElseIf bActivoEsBorrado Then
                strMainButtonTooltipText2 = MitaVo.SoporteDeIdiomas.TomarTextoConArgs( _
                    14003, _
                    MitaVo.SoporteDeIdiomas.TomarTexto(25200))
                                                '"14003=No puede editar elementos eliminados desde el dashboard.  Edítelos desde la pantalla "MitaVo.SoporteDeIdiomas.TomarTexto(25200)"."
            ElseIf Me.PlugInPantallaAbierta Then
                'si no puede cambiar
                strMainButtonTooltipText2 = MitaVo.SoporteDeIdiomas.TomarTexto(14000) 'no puede ejecutar esto porque existe un dialogo abierto
            End If
        Else
            bMainButtonEnabled = False
            PermiteEditar = False
            strMainButtonTooltipText = String.Empty
            strMainButtonTooltipText2 = String.Empty
        End If
        ActualizarHabilitacionYTooltipsParaHerramientas(HER_ClientesEditar, bMainButtonEnabled, PermiteEditar, strMainButtonTooltipText, strMainButtonTooltipText2, _
                                                        Shortcut.F2)

        '/* eliminar
        If usuario.UsuarioTienePermisos(enDBUsuarioPermiso.PermisoClientes_Propietario_PapaGod_AgregarEditarEliminarClientes) Then
            bMainButtonEnabled = True
            PermiteEliminar = (Not Me.PlugInPantallaAbierta) And bHayActivo And bSubButtonEnabled And Not bActivoEsBorrado


            'dependiendo del grupo
            strMainButtonTooltipText = MitaVo.SoporteDeIdiomas.TomarTexto(24202) '"Elimina los clientes y/o la solapa seleccionada"

            'la cuenta es distinta (es un solo grupo)
            strMainButtonTooltipText2 = String.Empty
            If Not bHayActivo Then
                strMainButtonTooltipText2 = MitaVo.SoporteDeIdiomas.TomarTexto(14001) 'no puede trabajar si no hay empresa abierta .  La seleccione desde la solapa empresa.
            ElseIf Not bSubButtonEnabled Then
                strMainButtonTooltipText2 = MitaVo.SoporteDeIdiomas.TomarTexto(14002) 'no puede trabajar si no hay cuenta seleccionada.  Seleccione una cuena.
            ElseIf bActivoEsBorrado Then
                strMainButtonTooltipText2 = MitaVo.SoporteDeIdiomas.TomarTextoConArgs( _
                    14003, _
                    MitaVo.SoporteDeIdiomas.TomarTexto(25200))
                                                '"14003=No puede editar elementos eliminados desde el dashboard.  Edítelos desde la pantalla "MitaVo.SoporteDeIdiomas.TomarTexto(25200)"."
            ElseIf Me.PlugInPantallaAbierta Then
                'si no puede cambiar
                strMainButtonTooltipText2 = MitaVo.SoporteDeIdiomas.TomarTexto(14000) 'no puede ejecutar esto porque existe un dialogo abierto
            End If
        Else
            bMainButtonEnabled = False
            PermiteEliminar = False
            strMainButtonTooltipText = String.Empty
            strMainButtonTooltipText2 = String.Empty
        End If
        ActualizarHabilitacionYTooltipsParaHerramientas(HER_ClientesEliminar, bMainButtonEnabled, PermiteEliminar, strMainButtonTooltipText, strMainButtonTooltipText2, _
                                                        Shortcut.F4)

        '/* visualizar
        If Not usuario.UsuarioTienePermisos(enDBUsuarioPermiso.PermisoClientes_Propietario_PapaGod_AgregarEditarEliminarClientes) Then
            bMainButtonEnabled = True
            PermiteVisualizar = (Not Me.PlugInPantallaAbierta) And bHayActivo And bSubButtonEnabled
            strMainButtonTooltipText = MitaVo.SoporteDeIdiomas.TomarTexto(24203) '"Visualiza los clientes y/o la solapa seleccionada"

            'la cuenta es distinta (es un solo grupo)
            strMainButtonTooltipText2 = String.Empty
            If Not bHayActivo Then
                strMainButtonTooltipText2 = MitaVo.SoporteDeIdiomas.TomarTexto(14001) 'no puede trabajar si no hay empresa abierta .  La seleccione desde la solapa empresa.
            ElseIf Not bSubButtonEnabled Then
                strMainButtonTooltipText2 = MitaVo.SoporteDeIdiomas.TomarTexto(14002) 'no puede trabajar si no hay cuenta seleccionada.  Seleccione una cuena.
            ElseIf Me.PlugInPantallaAbierta Then
                'si no puede cambiar
                strMainButtonTooltipText2 = MitaVo.SoporteDeIdiomas.TomarTexto(14000) 'no puede ejecutar esto porque existe un dialogo abierto
            End If
        Else
            bMainButtonEnabled = False
            PermiteVisualizar = False
            strMainButtonTooltipText = String.Empty
            strMainButtonTooltipText2 = String.Empty
        End If
        ActualizarHabilitacionYTooltipsParaHerramientas(HER_ClientesVisualizar, bMainButtonEnabled, PermiteVisualizar, strMainButtonTooltipText, strMainButtonTooltipText2, _
                                                        Shortcut.F2)

        '5. Visualizar Logs.
        'visualizar esta habilitiado si puedo editar (seleccione un activo) o visualizar (el boton esta habilitado si hay cuenta seleccionada) o si el grupo 
        '/* visualizar
        If usuario.UsuarioTienePermisos(enDBUsuarioPermiso.PermisoClientes_Propietario_PapaGod_VisualizarLogsClienteProveedorProyecto) And _
        SistemaPreferencias.EmpresaSeleccionada.ParametroLogsDeClientesYProveedores Then
            bMainButtonEnabled = True
            PermiteVisualizarLogs = (Not Me.PlugInPantallaAbierta) And bHayActivo And bSubButtonEnabled
            strMainButtonTooltipText = MitaVo.SoporteDeIdiomas.TomarTexto(24204) '"Visualiza los logds de los clientes y/o la solapa seleccionada"

            'la cuenta es distinta (es un solo grupo)
            strMainButtonTooltipText2 = String.Empty
            If Not bHayActivo Then
                strMainButtonTooltipText2 = MitaVo.SoporteDeIdiomas.TomarTexto(14001) 'no puede trabajar si no hay empresa abierta .  La seleccione desde la solapa empresa.
            ElseIf Not bSubButtonEnabled Then
                strMainButtonTooltipText2 = MitaVo.SoporteDeIdiomas.TomarTexto(14002) 'no puede trabajar si no hay cuenta seleccionada.  Seleccione una cuena.
            ElseIf Me.PlugInPantallaAbierta Then
                'si no puede cambiar
                strMainButtonTooltipText2 = MitaVo.SoporteDeIdiomas.TomarTexto(14000) 'no puede ejecutar esto porque existe un dialogo abierto
            End If
        Else
            bMainButtonEnabled = False
            PermiteVisualizarLogs = False
            strMainButtonTooltipText = String.Empty
            strMainButtonTooltipText2 = String.Empty
        End If
        ActualizarHabilitacionYTooltipsParaHerramientas(HER_ClientesVisualizarLogs, bMainButtonEnabled, PermiteVisualizarLogs, strMainButtonTooltipText, strMainButtonTooltipText2, _
                                                        Shortcut.F7)

        '3. Mostrar eliminados.  habilitado si hay usuario
        '/******************************************************
        If (usuario.UsuarioTienePermisos(enDBUsuarioPermiso.PermisoClientes_Propietario_PapaGod_AgregarEditarEliminarClientes) Or _
    usuario.UsuarioTienePermisos(enDBUsuarioPermiso.[SOLO_IsError_ESPECIAL])) Then

            bMainButtonEnabled = True
            PermiteMostrarOcultar = True

            strMainButtonTooltipText2 = String.Empty
            If Me._bMostrarEliminadosChecked Then
                strMainButtonTooltipText = MitaVo.SoporteDeIdiomas.TomarTexto(24205) '"Oculta de la visualización las cuentas eliminadas"
            Else
                strMainButtonTooltipText = MitaVo.SoporteDeIdiomas.TomarTexto(24206) '"Muestra las cuentas eliminadas"
            End If
        Else
            bMainButtonEnabled = False
            PermiteMostrarOcultar = False
            strMainButtonTooltipText = String.Empty
            strMainButtonTooltipText2 = String.Empty
        End If
        ActualizarHabilitacionYTooltipsParaHerramientas(HER_ClientesMostrarEliminados, bMainButtonEnabled, PermiteMostrarOcultar, strMainButtonTooltipText, strMainButtonTooltipText2, _
                                                        Shortcut.F12)
        '1. Importar.  habilitado si el usuario tiene permisos
        '2. En el main button enabled, le pongo que tengo que tener un momeda, eso proque tembine puede tener una 
        '    cuenta
        If usuario.UsuarioTienePermisos(enDBUsuarioPermiso.PermisoClientes_Propietario_PapaGod_ImportarClientesProveedoresProyectos) And _
            (usuario.UsuarioTienePermisos(enDBUsuarioPermiso.PermisoClientes_Propietario_PapaGod_AgregarEditarEliminarClientes) Or _
            usuario.UsuarioTienePermisos(enDBUsuarioPermiso.[SOLO_IsError_ESPECIAL])) Then

            bMainButtonEnabled = True
            PermiteImportar = Not Me.PlugInPantallaAbierta

            strMainButtonTooltipText = MitaVo.SoporteDeIdiomas.TomarTexto(24207) ' "Importa datos desde un archivo .csv"

            'el tooltip depende de si no hay empresa para agregar o no puedo cambiar empresa
            strMainButtonTooltipText2 = String.Empty
            If Me.PlugInPantallaAbierta Then
                'si no puede cambiar
                strMainButtonTooltipText2 = MitaVo.SoporteDeIdiomas.TomarTexto(14000) 'no puede ejecutar esto porque existe un dialogo abierto
            End If
        Else
            bMainButtonEnabled = False
            PermiteImportar = False
            strMainButtonTooltipText = String.Empty
            strMainButtonTooltipText2 = String.Empty
        End If
        ActualizarHabilitacionYTooltipsParaHerramientas(HER_ClientesImportar, bMainButtonEnabled, PermiteImportar, strMainButtonTooltipText, strMainButtonTooltipText2, _
                                                        Shortcut.F10)

        '/******************************************************
    End Sub


#End Region


#Region "Herramientas "
    ''' <summary>
    ''' Each key handled here must also be registered in InicializarHerramientas. The hidden-top key
    ''' ends search mode.
    ''' </summary>
    Protected Overrides Sub HerramientaActivada( _
        ByVal strNombreDeHerramienta As String)

        Select Case strNombreDeHerramienta
            Case HER_ClientesAgregar
                ManejarClientesAgregar()

            Case HER_ClientesBuscar
                ManejarClientesBuscar()

            Case HER_ClientesEditar
                ManejarClientesEditar()

            Case HER_ClientesEliminar
                ManejarClientesEliminar()

            Case HER_ClientesMostrarEliminados
                ManejarClientesMostrarEliminados()

            Case HER_ClientesVisualizar
                ManejarClientesVisualizar()

            Case HER_ClientesImportar
                ManejarClientesImportar()

            Case HER_ClientesVisualizarLogs
                ManejarClientesVisualizarLogs()

            Case HER_ClientesCancelarBuscar
                CancelarModoBuscar()

        End Select
    End Sub

    Private Sub ManejarClientesAgregar()
        _frmActualPantalla = New frmClienteAgregarEditarVisualizar(IBackgroundSkinBase.enModoPantalla.Agregar)
        _frmActualPantalla.Show(Me)
        _actualPantallaAccion = enActualPantallaAccion.Agregar
        AddHandler _frmActualPantalla.FormClosed, AddressOf _FormClosed

        Me._CDSEnviar(enCDS.CDS_ActPlugInPantallaAbierta, True, True)
    End Sub

    Private Sub ManejarClientesBuscar()
        ' The previous criteria are passed in so the dialog opens with them. Outside search mode
        ' this is Nothing.
        _frmActualPantalla = New frmClienteBuscar(_dicCriterioBusqueda)
        _frmActualPantalla.Show(Me)
        _actualPantallaAccion = enActualPantallaAccion.Buscar
        AddHandler _frmActualPantalla.FormClosed, AddressOf _FormClosed

        Me._CDSEnviar(enCDS.CDS_ActPlugInPantallaAbierta, True, True)
    End Sub

    Private Sub ManejarClientesEditar()
        If Not _grdClientes.ActiveRow Is Nothing Then

            _frmActualPantalla = New frmClienteAgregarEditarVisualizar(IBackgroundSkinBase.enModoPantalla.Editar, _
                    CType(_grdClientes.ActiveRow.Tag, ClienteEntity))

            _frmActualPantalla.Show(Me)
            _actualPantallaAccion = enActualPantallaAccion.Editar
            AddHandler _frmActualPantalla.FormClosed, AddressOf _FormClosed

            Me._CDSEnviar(enCDS.CDS_ActPlugInPantallaAbierta, True, True)
        End If
    End Sub

    ''' <summary>
    ''' The client is stored in the confirmation box's Tag so the close handler deletes exactly the
    ''' client that was confirmed, even if the active row changed in the meantime.
    ''' </summary>
    Private Sub ManejarClientesEliminar()
        Dim cliente As ClienteEntity = Nothing
        Dim strMsg As String
        Dim strVacio As String = String.Empty
        strMsg = String.Empty

        If Not _grdClientes.ActiveRow Is Nothing Then
            'SOLO  si lo de aqui abajo esta ok muestro el mensaje
            cliente = CType(_grdClientes.ActiveRow.Tag, ClienteEntity)

            strMsg = MitaVo.SoporteDeIdiomas.TomarTextoConArgs(25601, cliente.NombreCliente.Trim())
            _frmActualPantalla = New frmMsgBox( _
                MitaVo.SoporteDeIdiomas.TomarTexto(24202), _
                strMsg, _
                frmMsgBox.enMsgBoxTipo.Question, _
                frmMsgBox.enMsgBoxBotones.YesNo)
            _frmActualPantalla.Tag = cliente
            _frmActualPantalla.Show(Me)
            _actualPantallaAccion = enActualPantallaAccion.Eliminar
            AddHandler _frmActualPantalla.FormClosed, AddressOf _FormClosed

            Me._CDSEnviar(enCDS.CDS_ActPlugInPantallaAbierta, True, True)
        End If
    End Sub


    Private Sub ManejarClientesMostrarEliminados()
        Dim bAnterior As Boolean = _bMostrarEliminadosChecked
        Me.Cursor = Cursors.WaitCursor

        Try
            ' The flag is read back from the state button itself, so it always matches what the
            ' toolbar shows.
            _bMostrarEliminadosChecked = CType(Me.ToolBar.Toolbars(0).Tools.Item(HER_ClientesMostrarEliminados), Infragistics.Win.UltraWinToolbars.StateButtonTool).Checked
            ActualizarDataDelGridClientes(True)

            ' The EsBorrado column is shown only while deleted clients are listed. It is left out
            ' of the column selector, so this toggle alone controls it.
            _grdClientes.DisplayLayout.Bands(0).Columns(COL_EsBorrado).Hidden = Not _bMostrarEliminadosChecked

        Catch
            'trago la excepcion, me mantengo como estaba.
            _bMostrarEliminadosChecked = bAnterior
            CType(Me.ToolBar.Toolbars(0).Tools.Item(HER_ClientesMostrarEliminados), Infragistics.Win.UltraWinToolbars.StateButtonTool).InitializeChecked(bAnterior)
            Me.IsLoading = False
            Me.ActualizarHabilitacionYTooltipsParaHerramientas()
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub ManejarClientesVisualizar()
        If Not _grdClientes.ActiveRow Is Nothing Then

            _frmActualPantalla = New frmClienteAgregarEditarVisualizar(IBackgroundSkinBase.enModoPantalla.Visualizar, _
                    CType(_grdClientes.ActiveRow.Tag, ClienteEntity))

            _frmActualPantalla.Show(Me)
            _actualPantallaAccion = enActualPantallaAccion.Visualizar
            AddHandler _frmActualPantalla.FormClosed, AddressOf _FormClosed

            Me._CDSEnviar(enCDS.CDS_ActPlugInPantallaAbierta, True, True)
        End If
    End Sub

    Private Sub ManejarClientesImportar()
        _frmActualPantalla = New frmImportarPaso1(enModoImporte.Clientes)
        _frmActualPantalla.Show(Me)
        _actualPantallaAccion = enActualPantallaAccion.Importar
        AddHandler _frmActualPantalla.FormClosed, AddressOf _FormClosed

        Me._CDSEnviar(enCDS.CDS_ActPlugInPantallaAbierta, True, True)
    End Sub

    Private Sub ManejarClientesVisualizarLogs()
        If Not _grdClientes.ActiveRow Is Nothing Then

            _frmActualPantalla = New frmLogsVisualizar(enDBChangeLogArea.Clientes, _
                    CType(_grdClientes.ActiveRow.Tag, ClienteEntity).Idcliente, True)

            _frmActualPantalla.Show(Me)
            _actualPantallaAccion = enActualPantallaAccion.VisualizarLogs
            AddHandler _frmActualPantalla.FormClosed, AddressOf _FormClosed

            Me._CDSEnviar(enCDS.CDS_ActPlugInPantallaAbierta, True, True)
        End If
    End Sub


    ''' <summary>
    ''' The handler is removed first so that a disposed form never calls back again. The post-close
    ''' step runs before Dispose because it still reads _frmActualPantalla, its result and its Tag.
    ''' Visualizar and VisualizarLogs need no post-processing.
    ''' </summary>
    Private Sub _FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
        RemoveHandler _frmActualPantalla.FormClosed, AddressOf _FormClosed

        Select Case _actualPantallaAccion
            Case enActualPantallaAccion.Agregar
                FormClosedAgregarEditarCliente()

            Case enActualPantallaAccion.Buscar
                FormClosedBuscarCliente()

            Case enActualPantallaAccion.Editar
                FormClosedAgregarEditarCliente()

            Case enActualPantallaAccion.Eliminar
                FormClosedEliminarCliente()

            Case enActualPantallaAccion.Importar
                FormClosedImportarCliente()

        End Select

        'remuevo el formulario
        _frmActualPantalla.Dispose()
        _frmActualPantalla = Nothing

        ' The "dialog closed" notice goes out only after the form is disposed and the field
        ' cleared, so a new dialog can be opened from any panel.
        Me._CDSEnviar(enCDS.CDS_ActPlugInPantallaAbierta, False, True)
    End Sub

    Private Sub FormClosedAgregarEditarCliente()
        Dim frm As frmClienteAgregarEditarVisualizar = Nothing

        frm = CType(_frmActualPantalla, frmClienteAgregarEditarVisualizar)

        ' A grid reload happens only on Aceptado. With no client returned, the list is reloaded
        ' without any row to reselect, and -1 is sent as the changed id.
        If frm.ResultadoDePantalla = enResultadoDePantalla.Aceptado Then
            If Not frm.Cliente Is Nothing Then
                Me.ActualizarDataDelGridClientes(True, frm.Cliente.Idcliente)
                _CDSEnviar(enCDS.CDS_ModClientes, frm.Cliente.Idcliente, False)

            Else
                Me.ActualizarDataDelGridClientes(False, -1)
                _CDSEnviar(enCDS.CDS_ModClientes, -1, False)
            End If

            If frm.EstaActualizadoLog Then
                Me._CDSEnviar(enCDS.CDS_ModLog, enDBChangeLogArea.Clientes, True)
            End If
        End If
    End Sub

    Private Sub FormClosedEliminarCliente()
        Dim cliente As ClienteEntity = Nothing
        Dim emp As EmpresaSeleccionada
        Dim clienteID As Integer
        Dim strError As String = String.Empty
        clienteID = -1
        emp = Nothing

        emp = SistemaPreferencias.EmpresaSeleccionada

        ' The confirmation box answers Si or No. Only Si deletes the client stored in the box's
        ' Tag by ManejarClientesEliminar.
        If CType(_frmActualPantalla, IPantallaStandard).ResultadoDePantalla = enResultadoDePantalla.Si Then
            cliente = CType(_frmActualPantalla.Tag, ClienteEntity)
            clienteID = cliente.Idcliente

            Try
                ' If this call throws, the grid is not reloaded and no notice is sent. The client
                ' stays listed and only the error message is shown.
                Call SoporteClientes.EliminarCliente(cliente, Not emp.ParametroLogsMantenerLogParaItemEliminados)

                'no puede seleccionar ninguno
                Me.ActualizarDataDelGridClientes(False, -1)
                _CDSEnviar(enCDS.CDS_ModClientes, -1, False)

                ' Change-log handling runs only when the company keeps client logs. It then either
                ' records the deletion or removes the client's whole log, depending on whether
                ' logs of deleted items are kept.
                If emp.ParametroLogsDeClientesYProveedores Then
                    'si tengo que mantener loos logs de los elementos eliminados 
                    'agrego el change log de eliminar el elemento
                    If emp.ParametroLogsMantenerLogParaItemEliminados Then
                        Call SoporteChangeLog.AgregarChangeLog(emp.Empresa.Idempresa, _
                            SistemaPreferencias.UsuarioConectado.Usuario.Idusuario, clienteID, _
                            enDBChangeLogArea.Clientes, enDBChangeLogAccionTipo.ItemEliminado, _
                            "##**n**##".Replace("n", (24001).ToString()) & " [" & cliente.NombreCliente.Trim() & "].", Nothing)
                        Me._CDSEnviar(enCDS.CDS_ModLog, enDBChangeLogArea.Clientes, True)

                    Else
                        'elimino el log
                        Call SoporteChangeLog.EliminarChangeLogsParaItem(enDBChangeLogArea.Clientes, clienteID, Nothing)
                        Me._CDSEnviar(enCDS.CDS_ModLog, enDBChangeLogArea.Clientes, True)
                    End If
                End If

            Catch ex As Exception
                ' The innermost exception message is shown after a blank line inside message
                ' 25602. Failures from the log steps are reported the same way as failures from
                ' the delete itself.
                strError = System.Environment.NewLine & System.Environment.NewLine & TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)

                AyudaPantalla.MostrarMensajeModal( _
                    Me, _
                    MitaVo.SoporteDeIdiomas.TomarTexto(24202), _
                    MitaVo.SoporteDeIdiomas.TomarTextoConArgs(25602, strError), _
                    frmMsgBox.enMsgBoxTipo.ErrorFatal, _
                    frmMsgBox.enMsgBoxBotones.OK, _
                    "", "", "")
            End Try
        End If
    End Sub

    Private Sub FormClosedBuscarCliente()
        Dim frm As frmClienteBuscar = Nothing

        frm = CType(_frmActualPantalla, frmClienteBuscar)

        If frm.ResultadoDePantalla = enResultadoDePantalla.Aceptado Then

            'esta en modo buscar
            Me.EsEnModoBuscar = True

            'guardo el criterio de la busqueda
            _dicCriterioBusqueda = frm.CriterioBusqueda

            'actualizo el grid 
            Me.ActualizarDataDelGridClientes(True) 'no le paso el id del item seleccionado porque, puede que este buscando y
            'no lo encuentre
        Else
            'cancelo el modo buscar
            Me.CancelarModoBuscar()
        End If
    End Sub

    Private Sub FormClosedImportarCliente()
        Dim frm As frmImportarPaso1 = Nothing

        frm = CType(_frmActualPantalla, frmImportarPaso1)

        If frm.ResultadoDePantalla = enResultadoDePantalla.Aceptado Then
            ' When the import added at least one client, the first one becomes the active row.
            ' Otherwise the reload keeps the current row if it still exists.
            If Not frm.PrimerItemAgregado Is Nothing Then
                'actualizo el grid mandandolo a seleccionar un item 
                Me.ActualizarDataDelGridClientes(True, CType(frm.PrimerItemAgregado, ClienteEntity).Idcliente)
                _CDSEnviar(enCDS.CDS_ModClientes, CType(frm.PrimerItemAgregado, ClienteEntity).Idcliente, False)

            Else
                'si no vino el uno lo tengo que hacer "seleccione uno activo no se puede"
                Me.ActualizarDataDelGridClientes(True, -1)
            End If

            If frm.EstaActualizadoLog Then
                Me._CDSEnviar(enCDS.CDS_ModLog, enDBChangeLogArea.Clientes, True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Leaving search mode drops the criteria and reloads the full list, keeping the current row if
    ''' it is still there.
    ''' </summary>
    Protected Overrides Sub CancelarModoBuscar()
        Me.EsEnModoBuscar = False
        _dicCriterioBusqueda = Nothing

        Me.ActualizarDataDelGridClientes(True)
    End Sub

#End Region


#Region "Eventos de controles"
    Private Sub _gridAfterRowActivate(ByVal sender As Object, ByVal e As System.EventArgs)
        'si el grupo estan el grid adentro y el mouse 
        'me fijo si cambio la ultima moneda o el grupo para habilitar o deshabilitar la herramienta 
        'de agregar una moneda 
        Me.ActualizarHabilitacionYTooltipsParaHerramientas()
    End Sub

    ''' <summary>
    ''' The keys act only without modifiers and while no dialog is open. Enter edits when allowed
    ''' and otherwise views; Delete asks for confirmation only when deletion is allowed.
    ''' </summary>
    Private Sub _gridAlarmasKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ''1. solo si no estoy con uan foram abierta
        If Not Me.PlugInPantallaAbierta Then
            Select Case e.Modifiers
                Case Keys.None
                    Select Case e.KeyCode
                        Case Keys.Enter
                            If Me.PermiteEditar Then
                                Me.ManejarClientesEditar()

                            ElseIf Me.PermiteVisualizar Then
                                Me.ManejarClientesVisualizar()
                            End If

                        Case Keys.Delete
                            If Me.PermiteEliminar Then
                                Me.ManejarClientesEliminar()
                            End If

                    End Select
            End Select
        End If
    End Sub

    Private Sub _gridDoubleClickRow(ByVal sender As Object, ByVal e As DoubleClickRowEventArgs)
        If Not Me.PlugInPantallaAbierta Then
            If Me.PermiteEditar Then
                ManejarClientesEditar()

            ElseIf Me.PermiteVisualizar Then
                ManejarClientesVisualizar()
            End If
        End If
    End Sub
#End Region


#Region "Inicializar Grid Columnas"
    ''' <summary>
    ''' This rebuilds the data source columns and the grid columns in the same order.
    ''' ActualizarDataDelGridClientes fills rows by position, so both lists must keep matching.
    ''' IsLoading keeps the tool refresh from running for every intermediate change.
    ''' </summary>
    Private Sub InicializarGridColumnasClientes()
        Dim campos As UsuarioCamposClienteMasterCollection
        Dim uds As Infragistics.Win.UltraWinDataSource.UltraDataSource
        Dim grp As UltraGridBand = _grdClientes.DisplayLayout.Bands(0)
        campos = Nothing
        Dim gridColCliente As UltraGridColumn

        Dim campo As UsuarioCamposClienteMasterEntity = Nothing

        Me.IsLoading = True 'cambiason muchas cosas a la vez, entonces no hago cada vez que cambio cualquier configuracion todas las 
        'validaciones
        Me._selectorColumnaClientes.Clear()
        ' The selector is recreated because the columns it knew about are replaced below. Captions
        ' are then set again by LlevarTexto.
        Me._selectorColumnaClientes = New RalvoNia.SelectorColumna(Me._grdClientes)

        ' With no selected company, only the fixed columns are built.
        If Not SistemaPreferencias.EmpresaSeleccionada.Empresa Is Nothing Then
            campos = SoporteCamposDeUsuarios.ObtenerCamposDeUsuariosCliente(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, False)
        Else
            campos = New UsuarioCamposClienteMasterCollection()
        End If

        'data source
        uds = New Infragistics.Win.UltraWinDataSource.UltraDataSource()
        _grdClientes.DataSource = uds

        _grdClientes.BeginInit()
        uds.BeginInit()

        'columnas del data source:  y me agrega las columnas que faltan.
        With uds
            .Band.Columns.Clear()
            .Band.Columns.Add(COL_Nombre, GetType(String)) 'tienen que estar en el orden en el que se visualiza
            .Band.Columns.Add(COL_Codigo, GetType(String))
            .Band.Columns.Add(COL_NIF, GetType(String))
            .Band.Columns.Add(COL_Cuenta, GetType(String))

            For Each campo In campos
                .Band.Columns.Add(COL_CampoDeUsuario & campo.SecuenciaUsuarioCamposClienteMaster.ToString, GetType(String))
            Next

            .Band.Columns.Add(COL_Notas, GetType(String))
            .Band.Columns.Add(COL_EsBorrado, GetType(String))
        End With

        grp.Columns.ClearUnbound()

        'por cada columna del grid vacio pongo el mismo dibujo
        gridColCliente = New UltraGridColumn(COL_Nombre)
        gridColCliente.Header.VisiblePosition = 0
        gridColCliente.Width = 150
        gridColCliente.MinWidth = 20
        grp.Columns.AddRange(New Object() {gridColCliente})
        Me._selectorColumnaClientes.AddGridColumnToSelector(gridColCliente.Key, String.Empty)
        Me._grdClientes.DisplayLayout.Bands(0).ScrollTipField = gridColCliente.Key


        gridColCliente = New UltraGridColumn(COL_Codigo)
        gridColCliente.Header.VisiblePosition = 1
        gridColCliente.Width = 150
        gridColCliente.MinWidth = 20
        grp.Columns.AddRange(New Object() {gridColCliente})
        Me._selectorColumnaClientes.AddGridColumnToSelector(gridColCliente.Key, String.Empty)


        gridColCliente = New UltraGridColumn(COL_NIF)
        gridColCliente.Header.VisiblePosition = 2
        gridColCliente.Width = 150
        gridColCliente.MinWidth = 20
        grp.Columns.AddRange(New Object() {gridColCliente})
        Me._selectorColumnaClientes.AddGridColumnToSelector(gridColCliente.Key, String.Empty)

        gridColCliente = New UltraGridColumn(COL_Cuenta)
        gridColCliente.Header.VisiblePosition = 3
        gridColCliente.Width = 150
        gridColCliente.MinWidth = 20
        grp.Columns.AddRange(New Object() {gridColCliente})
        Me._selectorColumnaClientes.AddGridColumnToSelector(gridColCliente.Key, String.Empty)

        'campos extras
        For Each campo In campos
            gridColCliente = New UltraGridColumn(COL_CampoDeUsuario & campo.SecuenciaUsuarioCamposClienteMaster.ToString)
            gridColCliente.Header.Caption = campo.NombreUsuarioCamposClienteMaster
            ' Column positions: 0 to 3 are the fixed columns, then each user field at Secuencia +
            ' 3, then Notas at Count + 4 and EsBorrado at Count + 5. For example, three fields
            ' give positions 4, 5 and 6, then 7 for Notas and 8 for EsBorrado. This only lines up
            ' when sequences are 1..Count.
            gridColCliente.Header.VisiblePosition = campo.SecuenciaUsuarioCamposClienteMaster + 3 '0 es el nombre, 1 es el codigo, 2 es el nif y 3 es la cuenta
            gridColCliente.Width = 100
            gridColCliente.MinWidth = 20
            ' Only user fields with sequence 1 to 3 are visible by default. The rest stay hidden
            ' until turned on through the column selector.
            gridColCliente.Hidden = campo.SecuenciaUsuarioCamposClienteMaster > 3 '1 2 y 3 se muestran
            If Not campo.TestCurrentFieldValueForNull(UsuarioCamposClienteMasterFieldIndex.NotasUsuarioCamposClienteMaster) And campo.NotasUsuarioCamposClienteMaster.Length > 0 Then
                gridColCliente.Header.ToolTipText = campo.NotasUsuarioCamposClienteMaster
            Else
                gridColCliente.Header.ToolTipText = String.Empty
            End If

            grp.Columns.AddRange(New Object() {gridColCliente})
            Me._selectorColumnaClientes.AddGridColumnToSelector(gridColCliente.Key, campo.NombreUsuarioCamposClienteMaster)
        Next


        gridColCliente = New UltraGridColumn(COL_Notas)
        gridColCliente.Header.VisiblePosition = campos.Count + 4
        gridColCliente.Width = 100
        gridColCliente.MinWidth = 20
        gridColCliente.Hidden = True
        grp.Columns.AddRange(New Object() {gridColCliente})
        Me._selectorColumnaClientes.AddGridColumnToSelector(gridColCliente.Key, String.Empty)


        'esborrado es la final (puede ser que no este en el grid, pero van al fin de todo)
        gridColCliente = New UltraGridColumn(COL_EsBorrado)
        gridColCliente.Header.VisiblePosition = campos.Count + 5
        gridColCliente.Width = 70
        gridColCliente.MaxWidth = 70
        gridColCliente.MinWidth = 20
        gridColCliente.Hidden = Not _bMostrarEliminadosChecked
        grp.Columns.AddRange(New Object() {gridColCliente})

        'termino de cargarlo
        uds.EndInit()
        _grdClientes.EndInit()

        Me.IsLoading = False
    End Sub


#End Region

#Region "Actualiza Data del Grid"
    ''' <summary>
    ''' This reloads all clients of the selected company, or only the ones matching the stored
    ''' criteria when in search mode. Deleted clients are included only while Mostrar eliminados is
    ''' checked. Empty text fields are shown as "-".
    ''' </summary>
    Private Sub ActualizarDataDelGridClientes( _
        ByVal bEvitarReseleccionarActivo As Boolean, _
        Optional ByVal iActivoItemID As Integer = -1)

        Dim cliente As ClienteEntity = Nothing
        Dim clientes As ClienteCollection = Nothing

        Dim empresa As EmpresaEntity = Nothing
        Dim empresaSel As EmpresaSeleccionada = Nothing
        Dim usuario As UsuarioConectado = Nothing
        Dim user As UsuarioEntity = Nothing

        Dim rowActivo As UltraGridRow = Nothing

        Dim iColCant As Integer = -1
        Dim iEmpresaID As Integer = -1
        Dim arValores() As Object

        Dim row As UltraGridRow = Nothing
        Dim valorCampo As UsuarioCamposClienteMasterClienteEntity = Nothing

        Dim col As UltraGridColumn

        Me.IsLoading = True
        iEmpresaID = SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa

        'y el procesamiento en BD si solo hay cambiado la seleccion entonces no es necesario reescribir el  
        'source
        If bEvitarReseleccionarActivo AndAlso Not _grdClientes.ActiveRow Is Nothing And iActivoItemID < 0 Then
            iActivoItemID = CType(_grdClientes.ActiveRow.Tag, ClienteEntity).Idcliente
        End If

        empresaSel = SistemaPreferencias.EmpresaSeleccionada
        empresa = SistemaPreferencias.EmpresaSeleccionada.Empresa

        usuario = SistemaPreferencias.UsuarioConectado
        user = SistemaPreferencias.UsuarioConectado.Usuario

        ' Both calls include deleted clients only when the toggle is on, so the search results
        ' follow it too.
        If Me.EsEnModoBuscar Then
            '1. si es buscar y no mandan un grupo busco los datos de las cuentas para la empresa actual
            clientes = SoporteClientes.ObtenerClientes(iEmpresaID, _dicCriterioBusqueda, _bMostrarEliminadosChecked)
        Else
            '2. sino traigo todas las cuentas del grupo 
            'que no tengan papa.
            clientes = SoporteClientes.ObtenerClientes(iEmpresaID, _bMostrarEliminadosChecked)
        End If

        iColCant = _grdClientes.DisplayLayout.Bands(0).Columns.Count

        ' One value array is reused for every row. Its length is the band's column count, which
        ' must equal the data source column list (four fixed columns, the user fields, Notas,
        ' EsBorrado). Otherwise the last two slots miss Notas and EsBorrado.
        ReDim arValores(iColCant - 1)

        _grdClientes.BeginUpdate() 'no queire que se redibuje()
        'vacio los datos 
        CType(_grdClientes.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Clear()

        'y agrego todas las filas
        For Each cliente In clientes

            'nombre 0
            If cliente.NombreCliente.Trim().Length = 0 Then arValores(0) = "-" Else arValores(0) = cliente.NombreCliente.Trim()

            'codigo 1
            If cliente.CodigoCliente.Trim().Length = 0 Then arValores(1) = "-" Else arValores(1) = cliente.CodigoCliente.Trim()

            'nif 2
            If cliente.Nifcliente.Trim().Length = 0 Then arValores(2) = "-" Else arValores(2) = cliente.Nifcliente.Trim()

            'cuenta 3
            If cliente.CuentaCliente.Trim().Length = 0 Then arValores(3) = "-" Else arValores(3) = cliente.CuentaCliente.Trim()

            For i As Integer = 4 To iColCant - 3
                arValores(i) = "-"
            Next

            'los campos extras comolen 1 a tres
            For Each valorCampo In cliente.GetMultiUsuarioCamposClienteMasterCliente(False)
                If Not valorCampo.GetSingleUsuarioCamposClienteMaster().EsBorradoUsuarioCamposClienteMaster Then
                    ' Each user field's value goes to array slot Secuencia + 3, the same slot its
                    ' column got in InicializarGridColumnasClientes. So sequences must run 1..N in
                    ' the order the fields were added as columns. For example, with three fields
                    ' numbered 1, 2 and 3, the values land in slots 4, 5 and 6, Notas in 7 and
                    ' EsBorrado in 8, which gives iColCant = 9.
                    If valorCampo.ValorUsuarioCamposClienteMasterCliente.Length = 0 Then arValores(valorCampo.GetSingleUsuarioCamposClienteMaster().SecuenciaUsuarioCamposClienteMaster + 3) = "-" Else arValores(valorCampo.GetSingleUsuarioCamposClienteMaster().SecuenciaUsuarioCamposClienteMaster + 3) = valorCampo.ValorUsuarioCamposClienteMasterCliente
                End If
            Next


            'notas 
            If cliente.TestCurrentFieldValueForNull(ClienteFieldIndex.NotasCliente) Or cliente.NotasCliente.Length = 0 Then arValores(iColCant - 2) = "-" Else arValores(iColCant - 2) = cliente.NotasCliente

            'esBorrado :  Es la ultima columna
            arValores(iColCant - 1) = AyudaGeneral.ObtenerBooleanComoString(cliente.EsBorradoCliente)

            CType(_grdClientes.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Add(arValores)

            'asigno la fila 
            row = _grdClientes.Rows(_grdClientes.Rows.Count - 1)
            'le pongo 
            row.Tag = cliente

            If cliente.Idcliente = iActivoItemID Then
                rowActivo = row
            End If
        Next

        _grdClientes.EndUpdate()

        'The actual answer is to create a boolean variable that's declared somewhere in your module that's visible 
        'to all procedures in your component.  I usually call mine blnLoading.  In the Form_Load event procedure, 
        'set this flag to True;

        'When you are updating your datasource, set this flag to True.
        'Set the flag to false when you have completed. Now in your event procedure test this flag and exit the 
        'procedure if the flag is set to true

        If _grdClientes.DisplayLayout.Bands(0).SortedColumns.Count > 0 Then
            ' Setting the sort indicator to None and then back to its saved value makes the grid
            ' sort the freshly loaded rows again, in the same direction as before the reload.
            col = _grdClientes.DisplayLayout.Bands(0).SortedColumns(0)
            Dim indic As SortIndicator = _grdClientes.DisplayLayout.Bands(0).SortedColumns(0).SortIndicator
            col.SortIndicator = SortIndicator.None
            col.SortIndicator = indic
            'igual de ascendente descendente
        End If

        'seleciono el activo
        If Not rowActivo Is Nothing Then
            _grdClientes.ActiveRow = rowActivo

        ElseIf _grdClientes.Rows.Count > 0 Then
            _grdClientes.ActiveRow = _grdClientes.Rows(0)
        End If

        ' IsLoading must be cleared before the tool refresh below.
        ' ActualizarHabilitacionYTooltipsParaHerramientas returns immediately while loading, so
        ' the row activations done during the reload never updated the tools.
        Me.IsLoading = False

        'actualizo las herramientas 
        Me.ActualizarHabilitacionYTooltipsParaHerramientas()

        Me.Invalidate()
    End Sub

#End Region


End Class
