' Shows a company's suppliers in a grid inside a plug-in panel and drives the toolbar tools that
' add, search, edit, view, delete, import and inspect logs for them. The constructor registers the
' tool keys, builds the grid and subscribes handlers to CDS messages. Those handlers rebuild the
' columns, reload the rows and relabel text when the language, user, company, user fields or
' suppliers change. Each tool opens one form at a time, kept in _frmActualPantalla with its
' purpose in _actualPantallaAccion, and _FormClosed dispatches on that purpose to apply the result
' and dispose the form. Tool enablement is recomputed from permissions, grid state and
' PlugInPantallaAbierta after every reload and every row activation.
Imports GTAccesoCapaDatosSoporte
Imports CysaTo
Imports CysaTo.FactoryClasses
Imports CysaTo.RelationClasses
Imports CysaTo.HelperClasses
Imports CysaTo.CollectionClasses
Imports CysaTo.EntityClasses
Imports AlroVio
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports Infragistics.Win.UltraWinGrid
Imports DorraVik
Imports Infragistics.Win.UltraWinToolbars
Imports RalvoNia

''' <summary>
''' Each grid row keeps its ProveedorEntity in the row Tag. Every action, the Borrado relabelling
''' and the reselection after a reload read the supplier back from that Tag rather than from the
''' cell values.
''' </summary>
Public Class ctrlPlugInMiTesoreriaProveedores
    Inherits ctrlPlugInBase

#Region "Constantes"

#Region "Herramientas"

    ''' <summary>
    ''' These keys must equal the keys of the toolbar tools. HerramientaActivada compares the
    ''' activated tool name against them, and ManejarProveedoresMostrarEliminados indexes
    ''' ToolBar.Toolbars(0).Tools with one of them.
    ''' </summary>
    Private Const HER_ProveedoresAgregar As String = "btnProveedoresAgregar"
    Private Const HER_ProveedoresBuscar As String = "btnProveedoresBuscar"
    Private Const HER_ProveedoresEditar As String = "btnProveedoresEditar"
    Private Const HER_ProveedoresEliminar As String = "btnProveedoresEliminar"
    Private Const HER_ProveedoresVisualizar As String = "btnProveedoresVisualizar"
    Private Const HER_ProveedoresImportar As String = "btnProveedoresImportar"
    Private Const HER_ProveedoresVisualizarLogs As String = "btnProveedoresVisualizarLogs"
    Private Const HER_ProveedoresMostrarEliminados = "btnProveedoresMostrarEliminados"
    ''' <summary>
    ''' The cancel-search tool is registered under the key btnHiddenTop, and HerramientaActivada
    ''' routes that key to CancelarModoBuscar.
    ''' </summary>
    Private Const HER_ProveedoresCancelarBuscar = "btnHiddenTop"

#End Region

#Region "Nombre de columnas en el grid"

    ''' <summary>
    ''' Each key names both a data-source column and the grid column bound to it. LlevarTexto and
    ''' the column selector find the columns by these keys, so renaming one here renames it
    ''' everywhere in this class.
    ''' </summary>
    Private Const COL_Nombre As String = "colNombre"
    Private Const COL_Codigo As String = "ColCodigo"
    Private Const COL_NIF As String = "ColNIF"
    Private Const COL_Cuenta As String = "ColCuenta"
    Private Const COL_Notas As String = "colNotas"

    ''' <summary>
    ''' A prefix, not a full key: each user field gets a column keyed by this prefix plus its
    ''' sequence number, so sequence 2 gives colCampoDeUsuario2.
    ''' </summary>
    Private Const COL_CampoDeUsuario As String = "colCampoDeUsuario"
    Private Const COL_EsBorrado = "colEsBorrado"

#End Region

#End Region

#Region "Variables"

    ''' <summary>
    ''' The grid is created in InicializarGrids, but its data source and columns are replaced each
    ''' time InicializarGridColumnasProveedores runs.
    ''' </summary>
    Private _grdProveedores As Infragistics.Win.UltraWinGrid.UltraGrid = Nothing
    ''' <summary>
    ''' This selector is thrown away and recreated in InicializarGridColumnasProveedores, so it only
    ''' ever lists the columns of the current layout.
    ''' </summary>
    Private _selectorColumnaProveedores As SelectorColumna = Nothing
    Private _fondoDeControl As BackgroundSkinPlugIn = Nothing
    ' códigos de proveedores buscado, nulo si no buscamos
    Private _dicCriterioBusqueda As System.Collections.Generic.Dictionary(Of String, Object) = Nothing
    ' true si estamos mostrando all y false si solo activos
    Private _bMostrarEliminadosChecked As Boolean = False
    ' form actual de la pantalla
    Private _frmActualPantalla As System.Windows.Forms.Form = Nothing
    ''' <summary>
    ''' Tells _FormClosed which result handler to run for the form in _frmActualPantalla. It is set
    ''' right after the form is shown and read only when that form closes.
    ''' </summary>
    Private _actualPantallaAccion As enActualPantallaAccion = enActualPantallaAccion.Nada

#End Region

#Region "Propiedades"

#End Region

#Region "Enumeraciones"

    ''' <summary>
    ''' Records which tool opened the form currently held in _frmActualPantalla. Nada is the
    ''' starting value; it is not reset after a form closes.
    ''' </summary>
    Private Enum enActualPantallaAccion
        Nada
        Agregar
        Editar
        Visualizar
        Eliminar
        Buscar
        Importar
        VisualizarLogs
    End Enum

#End Region

#Region "Constructor"

    ''' <summary>
    ''' The order matters: the grid must exist before InicializarEventosDeControles attaches its
    ''' handlers. Columns and rows are not built here; that happens when the ActUsuarioConectado or
    ''' ActEmpresaCambiar messages arrive.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        ' The Me.InitializeComponent call is required by the Windows Forms Designer.
        InitializeComponent()

        Me.Dock = DockStyle.Fill

        InicializarHerramientas()
        InicializarFondoDeControl()
        InicializarTitulos()
        InicializarCDS()
        InicializarGrids()
        InicializarControles()
        InicializarEventosDeControles()

        ' Set last, so the base sees the control as initialised only after tools, CDS handlers and
        ' grid are in place.
        EsInicializar = True

    End Sub

#Region "Inicialización (Constructor)"

    ''' <summary>
    ''' The keys go into the base list _lsToolbarElementKey, which includes the hidden cancel-search
    ''' key as well as the visible tools.
    ''' </summary>
    Private Sub InicializarHerramientas()
        _lsToolbarElementKey.Add(HER_ProveedoresAgregar)
        _lsToolbarElementKey.Add(HER_ProveedoresBuscar)
        _lsToolbarElementKey.Add(HER_ProveedoresEditar)
        _lsToolbarElementKey.Add(HER_ProveedoresEliminar)
        _lsToolbarElementKey.Add(HER_ProveedoresMostrarEliminados)
        _lsToolbarElementKey.Add(HER_ProveedoresVisualizar)
        _lsToolbarElementKey.Add(HER_ProveedoresImportar)
        _lsToolbarElementKey.Add(HER_ProveedoresVisualizarLogs)
        _lsToolbarElementKey.Add(HER_ProveedoresCancelarBuscar)
    End Sub

    ''' <summary>
    ''' Creates the background painter sized to the control at construction time and hands it to the
    ''' base through ControlBackgroundPaint.
    ''' </summary>
    Private Sub InicializarFondoDeControl()
        _fondoDeControl = New BackgroundSkinPlugIn()
        _fondoDeControl.BackgroundDefineBox(True, Me.Size, 0, -1, 0, -1)
        ControlBackgroundPaint = _fondoDeControl
    End Sub

    Private Sub InicializarTitulos()
        Me.HeaderImageLarge = My.Resources.Proveedor_48x48
        Me.HeaderImageSmall = My.Resources.Proveedor_16x16
    End Sub

    ''' <summary>
    ''' Maps each CDS message to a handler. The payload always arrives as Object, and each handler
    ''' casts it to whatever its message carries.
    ''' </summary>
    Private Sub InicializarCDS()
        AgregarCDS(AlroVio.enCDS.ActIdioma, Sub(data As Object) _CDS_ActIdioma(data))
        ' Company change and connected-user change share one handler, because both alter which
        ' user fields and which suppliers apply.
        AgregarCDS(AlroVio.enCDS.ActEmpresaCambiar, Sub(data As Object) _CDS_ActUsuarioConectado_ActEmpresaCambiar(data))
        AgregarCDS(AlroVio.enCDS.ActUsuarioConectado, Sub(data As Object) _CDS_ActUsuarioConectado_ActEmpresaCambiar(data))

        'Actualizaciones de que pasa en la plataforma

        AgregarCDS(AlroVio.enCDS.ActPlugInPantallaAbierta, Sub(data As Object) _CDS_ActPlugInPantallaAbierta(data))

        'Alguien modifico informacion del sistema

        AgregarCDS(AlroVio.enCDS.ModCampoDeUsusarioProveedor, Sub(data As Object) _CDS_ModCampoDeUsusarioProveedor(data))
        AgregarCDS(AlroVio.enCDS.ModEmpresaAct, Sub(data As Object) _CDS_ModEmpresaAct(data))
        AgregarCDS(AlroVio.enCDS.ModProveedores, Sub(data As Object) _CDS_ModProveedores(data))
        AgregarCDS(AlroVio.enCDS.ModUsuarioActPermisos, Sub(data As Object) _CDS_ModUsuarioActPermisos(data))
        AgregarCDS(AlroVio.enCDS.ModUsuarioActPresentacionVisual, Sub(data As Object) _CDS_ModUsuarioActPresentacionVisual(data))

    End Sub

    ''' <summary>
    ''' The skin helper creates the grid and adds it to Me.Controls. The selector and
    ''' AgregarGridWatch both receive this grid instance.
    ''' </summary>
    Private Sub InicializarGrids()
        _grdProveedores = GridSkinPlugIn.GridSkinNormal(Me.Controls, Me.Size, "grdProveedores", 0, 53, 0)
        _selectorColumnaProveedores = New SelectorColumna(_grdProveedores)
        AgregarGridWatch(_grdProveedores)
    End Sub

    ''' <summary>
    ''' Intentionally empty: there are no extra controls beyond the grid.
    ''' </summary>
    Private Sub InicializarControles()

    End Sub

    Private Sub InicializarEventosDeControles()

        AddHandler _grdProveedores.AfterRowActivate, AddressOf _gridAfterRowActivate
        ' Despite the handler's name, this handles Enter and Delete on the supplier grid.
        AddHandler _grdProveedores.KeyDown, AddressOf _gridAlarmasKeyDown
        AddHandler _grdProveedores.DoubleClickRow, AddressOf _gridDoubleClickRow

    End Sub

    ''' <summary>
    ''' Applies the current language to the header, column captions, tooltips, Borrado cells and
    ''' selector captions. It indexes columns by key, so InicializarGridColumnasProveedores must
    ''' have built them first.
    ''' </summary>
    Private Sub LlevarTexto()
        Dim uiRow As UltraGridRow = Nothing
        Dim proveedor As ProveedorEntity = Nothing

        ' The Id MiTesoreria
        '
        Me.HeaderName = MitaVo.SoporteDeIdiomas.TomarTexto(MitaVo.enIdiomasTextos.tProveedores)

        ' Cargo los titulos de las columnas
        '
        _grdProveedores.DisplayLayout.Bands(0).Columns(COL_Nombre).Header.Caption = MitaVo.SoporteDeIdiomas.TomarTexto(MitaVo.enIdiomasTextos.tNombre)
        ' The column selector is refreshed only for the first five columns; user-field captions
        ' come from their own master records.
        _grdProveedores.DisplayLayout.Bands(0).Columns(COL_Nombre).Header.ToolTipText = MitaVo.SoporteDeIdiomas.TomarTexto(MitaVo.enIdiomasTextos.tTooltipProveedoresNombre)

        _grdProveedores.DisplayLayout.Bands(0).Columns(COL_Codigo).Header.Caption = MitaVo.SoporteDeIdiomas.TomarTexto(MitaVo.enIdiomasTextos.tCodigo)
        _grdProveedores.DisplayLayout.Bands(0).Columns(COL_Codigo).Header.ToolTipText = MitaVo.SoporteDeIdiomas.TomarTexto(MitaVo.enIdiomasTextos.tTooltipProveedoresCodigo)

        _grdProveedores.DisplayLayout.Bands(0).Columns(COL_NIF).Header.Caption = MitaVo.SoporteDeIdiomas.TomarTexto(MitaVo.enIdiomasTextos.tNIF)
        _grdProveedores.DisplayLayout.Bands(0).Columns(COL_NIF).Header.ToolTipText = MitaVo.SoporteDeIdiomas.TomarTexto(MitaVo.enIdiomasTextos.tNIF)

        _grdProveedores.DisplayLayout.Bands(0).Columns(COL_Cuenta).Header.Caption = MitaVo.SoporteDeIdiomas.TomarTexto(MitaVo.enIdiomasTextos.tCuenta)
        _grdProveedores.DisplayLayout.Bands(0).Columns(COL_Cuenta).Header.ToolTipText = MitaVo.SoporteDeIdiomas.TomarTexto(MitaVo.enIdiomasTextos.tTooltipProveedoresCuenta)

        _grdProveedores.DisplayLayout.Bands(0).Columns(COL_Notas).Header.Caption = MitaVo.SoporteDeIdiomas.TomarTexto(MitaVo.enIdiomasTextos.tNotas)
        _grdProveedores.DisplayLayout.Bands(0).Columns(COL_Notas).Header.ToolTipText = MitaVo.SoporteDeIdiomas.TomarTexto(MitaVo.enIdiomasTextos.tTooltipProveedoresNotas)

        _grdProveedores.DisplayLayout.Bands(0).Columns(COL_EsBorrado).Header.Caption = MitaVo.SoporteDeIdiomas.TomarTexto(MitaVo.enIdiomasTextos.tBorrado)
        _grdProveedores.DisplayLayout.Bands(0).Columns(COL_EsBorrado).Header.ToolTipText = MitaVo.SoporteDeIdiomas.TomarTexto(MitaVo.enIdiomasTextos.tTooltipProveedoresBorrado)

        ' Cargo la columna Borrado
        '
        For Each uiRow In _grdProveedores.Rows

            ' Every row must have its Tag set by ActualizarDataDelGridProveedores; a row without a
            ' Tag would fail here.
            proveedor = CType(uiRow.Tag, ProveedorEntity)
            ' The Borrado cell holds text rather than a Boolean, so it is rewritten for each row
            ' to follow the current language. For this reason LlevarTexto is called again after
            ' each reload.
            uiRow.Cells(COL_EsBorrado).Value = AyudaGeneral.ObtenerBooleanComoString(proveedor.EsBorradoProveedor)

        Next

        ' cargo el selector de columnas
        _selectorColumnaProveedores.LlevatTexto(COL_Nombre, MitaVo.SoporteDeIdiomas.TomarTexto(MitaVo.enIdiomasTextos.tNombre))
        ' The EsBorrado column is left out of the selector here, matching
        ' InicializarGridColumnasProveedores, which never adds it.
        _selectorColumnaProveedores.LlevatTexto(COL_Codigo, MitaVo.SoporteDeIdiomas.TomarTexto(MitaVo.enIdiomasTextos.tCodigo))
        _selectorColumnaProveedores.LlevatTexto(COL_NIF, MitaVo.SoporteDeIdiomas.TomarTexto(MitaVo.enIdiomasTextos.tNIF))
        _selectorColumnaProveedores.LlevatTexto(COL_Cuenta, MitaVo.SoporteDeIdiomas.TomarTexto(MitaVo.enIdiomasTextos.tCuenta))
        _selectorColumnaProveedores.LlevatTexto(COL_Notas, MitaVo.SoporteDeIdiomas.TomarTexto(MitaVo.enIdiomasTextos.tNotas))

    End Sub

    ''' <summary>
    ''' Recomputes the grid row height from the current visual preferences and repaints the control.
    ''' </summary>
    Private Sub LlevarEstiloTexto()
        GridSkinBase.LlevarGridAltura(_grdProveedores)
        Me.Invalidate()
    End Sub

#End Region

#End Region

#Region "Manejo de mensajes CDS"

#Region "Actualizaciones de Preferencias"

    ''' <summary>
    ''' A language change only needs text: captions, tooltips and the Borrado cells.
    ''' </summary>
    Private Sub _CDS_ActIdioma(ByVal data As Object)
        LlevarTexto()
    End Sub

    ''' <summary>
    ''' The order matters. The columns are rebuilt first, which replaces the data source with an
    ''' empty one. The rows are then loaded with False, so the first row becomes active. Style and
    ''' text follow, since both need the columns and rows to exist.
    ''' </summary>
    Private Sub _CDS_ActUsuarioConectado_ActEmpresaCambiar(ByVal data As Object)
        InicializarGridColumnasProveedores()
        ActualizarDataDelGridProveedores(False)
        LlevarEstiloTexto()
        LlevarTexto()
    End Sub

#End Region

#Region "Actualizaciones de que pasa en la plataforma"

    Private Sub _CDS_ActPlugInPantallaAbierta(ByVal data As Object)
        ' The payload is the new open-screen flag. Tools are refreshed right away so every action
        ' is blocked while a form is open.
        PlugInPantallaAbierta = CBool(data)
        ActualizarHabilitacionYTooltipsParaHerramientas()
    End Sub

#End Region

#Region "Alguien modifico informacion del sistema"

    ''' <summary>
    ''' The active supplier id is captured before the rebuild, because rebuilding the columns swaps
    ''' the data source and loses the active row.
    ''' </summary>
    Private Sub _CDS_ModCampoDeUsusarioProveedor(ByVal data As Object)
        Dim idActivoItemProveedor As Integer = -1

        If _grdProveedores.ActiveRow IsNot Nothing Then
            idActivoItemProveedor = CType(_grdProveedores.ActiveRow.Tag, ProveedorEntity).Idproveedor
        End If

        InicializarGridColumnasProveedores()
        ' The saved id is passed explicitly; after the rebuild the grid has no active row from
        ' which to recover it.
        ActualizarDataDelGridProveedores(True, idActivoItemProveedor)

        LlevarTexto()
        LlevarEstiloTexto()

    End Sub

    ''' <summary>
    ''' Company settings such as ParametroLogsDeClientesYProveedores affect whether the logs tool is
    ''' offered, so only tool state is recomputed.
    ''' </summary>
    Private Sub _CDS_ModEmpresaAct(ByVal data As Object)
        ActualizarHabilitacionYTooltipsParaHerramientas()
    End Sub

    ''' <summary>
    ''' The payload is the affected supplier id. Because True is passed, a payload of -1 keeps
    ''' whichever supplier was active before the reload.
    ''' </summary>
    Private Sub _CDS_ModProveedores(ByVal data As Object)
        ActualizarDataDelGridProveedores(True, CInt(data))
        LlevarTexto()
    End Sub

    ''' <summary>
    ''' A permissions change only alters which tools are enabled; the grid contents stay as they
    ''' are.
    ''' </summary>
    Private Sub _CDS_ModUsuarioActPermisos(ByVal data As Object)
        ActualizarHabilitacionYTooltipsParaHerramientas()
    End Sub

    Private Sub _CDS_ModUsuarioActPresentacionVisual(ByVal data As Object)
        LlevarEstiloTexto()
    End Sub

#End Region

#End Region

#Region "Manejo de Herramientas y menu contextual"

    ''' <summary>
    ''' Recomputes the enablement and tooltip of each tool from five inputs: user permissions,
    ''' whether there are rows, whether a row is active, whether the active supplier is deleted, and
    ''' PlugInPantallaAbierta. Each tool gets a permission flag, an enabled flag, a shared tooltip
    ''' and an instance tooltip that explains why it is disabled.
    ''' </summary>
    Protected Overrides Sub ActualizarHabilitacionYTooltipsParaHerramientas()
        Dim bVisible As Boolean = False
        Dim bPermisoTieneParaHacerlo As Boolean = False
        Dim bHayAlgo As Boolean = False
        Dim bHayActivo As Boolean = False
        Dim bActivoBorrado As Boolean = False

        Dim strToolTSharedProp As String = String.Empty
        Dim strToolTInstanceProp As String = String.Empty

        Dim usuarioActivo As UsuarioConectado = Nothing

        'Si no esta creado
        If Not EsVisible OrElse IsLoading Then Exit Sub

        usuarioActivo = SistemaPreferencias.UsuarioConectado

        ' Vemos si hay registros
        bHayAlgo = _grdProveedores.Rows.Count > 0

        bHayActivo = (_grdProveedores.ActiveRow IsNot Nothing)

        If bHayActivo Then
            ' Only the active supplier's deleted flag is read, and only when a row is active;
            ' otherwise bActivoBorrado stays False.
            bActivoBorrado = CType(_grdProveedores.ActiveRow.Tag, ProveedorEntity).EsBorradoProveedor
        End If

        ' Herramienta Agregar - Agegamos a _lsToolbarElementKeyHabilitados si esta* valido
        If usuarioActivo.UsuarioTienePermisos(enDBUsuarioPermiso.Administrador) _
            OrElse usuarioActivo.UsuarioTienePermisos(enDBUsuarioPermiso.UsuarioStandard) Then

            bPermisoTieneParaHacerlo = True

            ' Como no depende de haber un activo el que agreguemos o no depende que no este mostrando una pantalla
            PermiteAgregar = Not PlugInPantallaAbierta
            strToolTSharedProp = MitaVo.SoporteDeIdiomas.TomarTexto(MitaVo.enIdiomasTextos.tToolTSharedPropHerAgregar)
            strToolTInstanceProp = String.Empty

            If PlugInPantallaAbierta Then
                strToolTInstanceProp = MitaVo.SoporteDeIdiomas.TomarTexto(MitaVo.enIdiomasTextos.tToolTInstancePropPantallaBloqueaHerramientas)
            End If

        Else

            bPermisoTieneParaHacerlo = False
            PermiteAgregar = False
            strToolTSharedProp = String.Empty
            strToolTInstanceProp = String.Empty

        End If

        ' Actualizamos las herramientas, Agregar usa F3
        ActualizarHabilitacionYTooltipsParaHerramientas(HER_ProveedoresAgregar, bPermisoTieneParaHacerlo, PermiteAgregar, strToolTSharedProp, strToolTInstanceProp, Shortcut.F3)

        ' Herramienta Buscar
        '
        ' Como no depende de haber un activo el que busquemos o no depende que no este mostrando una pantalla
        '
        bPermisoTieneParaHacerlo = True
        ' Search stays available with an empty grid while in search mode, so a search that matched
        ' nothing can be refined. For example, with no rows and EsEnModoBuscar False, search is
        ' disabled.
        PermiteBuscar = (Not PlugInPantallaAbierta) And (bHayAlgo Or EsEnModoBuscar)
        strToolTSharedProp = MitaVo.SoporteDeIdiomas.TomarTexto(MitaVo.enIdiomasTextos.tToolTSharedPropHerBuscar)
        strToolTInstanceProp = String.Empty

        ' Instance tooltips follow a fixed priority, with the first matching reason winning. Here,
        ' "nothing to do" is checked before "a screen is open".
        If Not bHayAlgo And Not EsEnModoBuscar Then
            strToolTInstanceProp = MitaVo.SoporteDeIdiomas.TomarTexto(MitaVo.enIdiomasTextos.tToolTInstancePropNoHayNadaParaHacer)
        ElseIf PlugInPantallaAbierta Then
            strToolTInstanceProp = MitaVo.SoporteDeIdiomas.TomarTexto(MitaVo.enIdiomasTextos.tToolTInstancePropPantallaBloqueaHerramientas)
        End If

        ' Actualizamos las herramientas, Buscar usa F5
        ActualizarHabilitacionYTooltipsParaHerramientas(HER_ProveedoresBuscar, bPermisoTieneParaHacerlo, PermiteBuscar, strToolTSharedProp, strToolTInstanceProp, Shortcut.F5)

        ' Herramienta Editar - Agegamos a _lsToolbarElementKeyHabilitados si esta* valido
        If usuarioActivo.UsuarioTienePermisos(enDBUsuarioPermiso.Administrador) Then

            bPermisoTieneParaHacerlo = True
            ' Como depende de haber un activo el que editemos o no depende que no este mostrando una pantalla y hay Activo
            PermiteEditar = (Not PlugInPantallaAbierta) And bHayAlgo And bHayActivo And Not bActivoBorrado
            strToolTSharedProp = MitaVo.SoporteDeIdiomas.TomarTexto(MitaVo.enIdiomasTextos.tToolTSharedPropHerEditar)
            strToolTInstanceProp = String.Empty

            ' The reasons are tested in order: no rows, then no active row, then the active
            ' supplier is deleted, then a form is open. The tooltip shows only the first reason
            ' that applies.
            If Not bHayAlgo Then
                strToolTInstanceProp = MitaVo.SoporteDeIdiomas.TomarTexto(MitaVo.enIdiomasTextos.tToolTInstancePropNoHayNadaParaHacer)
            ElseIf Not bHayActivo Then
                strToolTInstanceProp = MitaVo.SoporteDeIdiomas.TomarTexto(MitaVo.enIdiomasTextos.tToolTInstancePropNoHayActivoParaProcesar)
            ElseIf bActivoBorrado Then
                strToolTInstanceProp = MitaVo.SoporteDeIdiomas.TomarTextoConArgs(MitaVo.enIdiomasTextos.tToolTInstancePropActivoBorrado, MitaVo.SoporteDeIdiomas.TomarTexto(MitaVo.enIdiomasTextos.tEliminado))
            ElseIf PlugInPantallaAbierta Then
                strToolTInstanceProp = MitaVo.SoporteDeIdiomas.TomarTexto(MitaVo.enIdiomasTextos.tToolTInstancePropPantallaBloqueaHerramientas)
            End If

        Else

            bPermisoTieneParaHacerlo = False
            PermiteEditar = False
            strToolTSharedProp = String.Empty
            strToolTInstanceProp = String.Empty

        End If

        ' Actualizamos las herramientas, Editar usa F2
        ActualizarHabilitacionYTooltipsParaHerramientas(HER_ProveedoresEditar, bPermisoTieneParaHacerlo, PermiteEditar, strToolTSharedProp, strToolTInstanceProp, Shortcut.F2)

        ' Herramienta Eliminar - Agegamos a _lsToolbarElementKeyHabilitados si esta* valido

        If usuarioActivo.UsuarioTienePermisos(enDBUsuarioPermiso.Administrador) Then

            bPermisoTieneParaHacerlo = True
            ' Como depende de haber un activo el que eliminemos o no depende que no este mostrando una pantalla y hay activo
            PermiteEliminar = (Not PlugInPantallaAbierta) And bHayAlgo And bHayActivo And Not bActivoBorrado
            strToolTSharedProp = MitaVo.SoporteDeIdiomas.TomarTexto(MitaVo.enIdiomasTextos.tToolTSharedPropHerEliminar)
            strToolTInstanceProp = String.Empty

            If Not bHayAlgo Then
                strToolTInstanceProp = MitaVo.SoporteDeIdiomas.TomarTexto(MitaVo.enIdiomasTextos.tToolTInstancePropNoHayNadaParaHacer)
            ElseIf Not bHayActivo Then
                strToolTInstanceProp = MitaVo.SoporteDeIdiomas.TomarTexto(MitaVo.enIdiomasTextos.tToolTInstancePropNoHayActivoParaProcesar)
            ElseIf bActivoBorrado Then
                strToolTInstanceProp = MitaVo.SoporteDeIdiomas.TomarTextoConArgs(MitaVo.enIdiomasTextos.tToolTInstancePropActivoBorrado, MitaVo.SoporteDeIdiomas.TomarTexto(MitaVo.enIdiomasTextos.tEliminado))
            ElseIf PlugInPantallaAbierta Then
                strToolTInstanceProp = MitaVo.SoporteDeIdiomas.TomarTexto(MitaVo.enIdiomasTextos.tToolTInstancePropPantallaBloqueaHerramientas)
            End If

        Else

            bPermisoTieneParaHacerlo = False
            PermiteEliminar = False
            strToolTSharedProp = String.Empty
            strToolTInstanceProp = String.Empty

        End If

        ' Actualizamos las herramientas, Eliminar usa F4
        ActualizarHabilitacionYTooltipsParaHerramientas(HER_ProveedoresEliminar, bPermisoTieneParaHacerlo, PermiteEliminar, strToolTSharedProp, strToolTInstanceProp, Shortcut.F4)

        ' Herramienta Visualizar - Agegamos a _lsToolbarElementKeyHabilitados si esta* valido
        If Not usuarioActivo.UsuarioTienePermisos(enDBUsuarioPermiso.Administrador) Then

            bPermisoTieneParaHacerlo = True
            ' Como depende de haber un activo el que visualicemos o no depende que no este mostrando una pantalla y hay Activo
            PermiteVisualizar = (Not PlugInPantallaAbierta) And bHayAlgo And bHayActivo
            strToolTSharedProp = MitaVo.SoporteDeIdiomas.TomarTexto(MitaVo.enIdiomasTextos.tToolTSharedPropHerVisualizar)
            strToolTInstanceProp = String.Empty

            If Not bHayAlgo Then
                strToolTInstanceProp = MitaVo.SoporteDeIdiomas.TomarTexto(MitaVo.enIdiomasTextos.tToolTInstancePropNoHayNadaParaHacer)
            ElseIf Not bHayActivo Then
                strToolTInstanceProp = MitaVo.SoporteDeIdiomas.TomarTexto(MitaVo.enIdiomasTextos.tToolTInstancePropNoHayActivoParaProcesar)
            ElseIf PlugInPantallaAbierta Then
                strToolTInstanceProp = MitaVo.SoporteDeIdiomas.TomarTexto(MitaVo.enIdiomasTextos.tToolTInstancePropPantallaBloqueaHerramientas)
            End If

        Else

            bPermisoTieneParaHacerlo = False
            PermiteVisualizar = False
            strToolTSharedProp = String.Empty
            strToolTInstanceProp = String.Empty

        End If

        ' Actualizamos las herramientas, Visualizar usa F2
        ActualizarHabilitacionYTooltipsParaHerramientas(HER_ProveedoresVisualizar, bPermisoTieneParaHacerlo, PermiteVisualizar, strToolTSharedProp, strToolTInstanceProp, Shortcut.F2)

        ' Herramienta Ver Todos

        ' Quien posea el permiso de ver todos los proveedores puede hacerlo independientemente
        '  las otras cosas que estan pasando
        If usuarioActivo.UsuarioTienePermisos(enDBUsuarioPermiso.AdministradorVerEliminados) _
             OrElse usuarioActivo.UsuarioTienePermisos(enDBUsuarioPermiso.UsuarioStandardVerEliminados) Then

            bPermisoTieneParaHacerlo = True
            PermiteMostrarOcultar = True

            strToolTInstanceProp = String.Empty

            ' The shared tooltip text is chosen from the toggle's current checked state.
            If _bMostrarEliminadosChecked Then
                strToolTSharedProp = MitaVo.SoporteDeIdiomas.TomarTexto(MitaVo.enIdiomasTextos.tToolTSharedPropHerMostrarEliminados)
            Else
                strToolTSharedProp = MitaVo.SoporteDeIdiomas.TomarTexto(MitaVo.enIdiomasTextos.tToolTSharedPropHerOcultarEliminados)
            End If

        Else

            bPermisoTieneParaHacerlo = False
            PermiteMostrarOcultar = False
            strToolTSharedProp = String.Empty
            strToolTInstanceProp = String.Empty

        End If

        ' Actualizamos las herramientas, Ver Todos usa F12
        ActualizarHabilitacionYTooltipsParaHerramientas(HER_ProveedoresMostrarEliminados, bPermisoTieneParaHacerlo, PermiteMostrarOcultar, strToolTSharedProp, strToolTInstanceProp, Shortcut.F12)

        ' Herramientas "Visualizar Logs"
        If usuarioActivo.UsuarioTienePermisos(enDBUsuarioPermiso.VisualizarLogs) _
               And SistemaPreferencias.EmpresaSeleccionada.ParametroLogsDeClientesYProveedores Then
            bPermisoTieneParaHacerlo = True
            ' Como depende de haber un activo el que visualicemos logs o no depende que no este mostrando una pantalla y hay Activo
            ' Agregamos a _lsToolbarElementKeyHabilitados si esta* valido
            PermiteVisualizarLogs = (Not PlugInPantallaAbierta) And bHayAlgo And bHayActivo
            strToolTSharedProp = MitaVo.SoporteDeIdiomas.TomarTexto(MitaVo.enIdiomasTextos.tToolTSharedPropHerVisualizarLogsProveedor)
            strToolTInstanceProp = String.Empty

            If Not bHayAlgo Then
                strToolTInstanceProp = MitaVo.SoporteDeIdiomas.TomarTexto(MitaVo.enIdiomasTextos.tToolTInstancePropNoHayNadaParaHacer)
            ElseIf Not bHayActivo Then
                strToolTInstanceProp = MitaVo.SoporteDeIdiomas.TomarTexto(MitaVo.enIdiomasTextos.tToolTInstancePropNoHayActivoParaProcesar)
            ElseIf PlugInPantallaAbierta Then
                strToolTInstanceProp = MitaVo.SoporteDeIdiomas.TomarTexto(MitaVo.enIdiomasTextos.tToolTInstancePropPantallaBloqueaHerramientas)
            End If
        Else

            bPermisoTieneParaHacerlo = False
            PermiteVisualizarLogs = False
            strToolTSharedProp = String.Empty
            strToolTInstanceProp = String.Empty

        End If
        ' Actualizamos las herramientas, Visualizar logs
        ActualizarHabilitacionYTooltipsParaHerramientas(HER_ProveedoresVisualizarLogs, bPermisoTieneParaHacerlo, PermiteVisualizarLogs, strToolTSharedProp, strToolTInstanceProp, Shortcut.F7)

        ' Herramientas Importar
        If usuarioActivo.UsuarioTienePermisos(enDBUsuarioPermiso.Importar) _
               AndAlso (usuarioActivo.UsuarioTienePermisos(enDBUsuarioPermiso.Administrador) Or usuarioActivo.UsuarioTienePermisos(enDBUsuarioPermiso.UsuarioStandard)) Then
            bPermisoTieneParaHacerlo = True
            PermiteImportar = Not PlugInPantallaAbierta

            strToolTSharedProp = MitaVo.SoporteDeIdiomas.TomarTexto(MitaVo.enIdiomasTextos.tToolTSharedPropHerImportar)
            strToolTInstanceProp = String.Empty

            If PlugInPantallaAbierta Then
                strToolTInstanceProp = MitaVo.SoporteDeIdiomas.TomarTexto(MitaVo.enIdiomasTextos.tToolTInstancePropPantallaBloqueaHerramientas)
            End If
        Else
            bPermisoTieneParaHacerlo = False
            PermiteImportar = False
            strToolTSharedProp = String.Empty
            strToolTInstanceProp = String.Empty
        End If

        ' Actualizamos las herramientas
        ActualizarHabilitacionYTooltipsParaHerramientas(HER_ProveedoresImportar, bPermisoTieneParaHacerlo, PermiteImportar, strToolTSharedProp, strToolTInstanceProp, Shortcut.F10)

    End Sub

    ''' <summary>
    ''' The base calls this with the key of the activated tool. Any key not listed here is ignored.
    ''' </summary>
    Protected Overrides Sub HerramientaActivada(ByVal strNombreDeHerramienta As String)

        Select Case strNombreDeHerramienta

            Case HER_ProveedoresAgregar
                ManejarProveedoresAgregar()

            Case HER_ProveedoresBuscar
                ManejarProveedoresBuscar()

            Case HER_ProveedoresEditar
                ManejarProveedoresEditar()

            Case HER_ProveedoresEliminar
                ManejarProveedoresEliminar()

            Case HER_ProveedoresMostrarEliminados
                ManejarProveedoresMostrarEliminados()

            Case HER_ProveedoresVisualizar
                ManejarProveedoresVisualizar()

            Case HER_ProveedoresImportar
                ManejarProveedoresImportar()

            Case HER_ProveedoresVisualizarLogs
                ManejarProveedoresVisualizarLogs()

            Case HER_ProveedoresCancelarBuscar
                CancelarModoBuscar()

        End Select


    End Sub


#Region "Herramientas Manejadores de screen"

    ''' <summary>
    ''' Every Manejar method follows the same steps. It creates the form and shows it modeless with
    ''' this control as owner, then records the action. It hooks FormClosed and broadcasts that a
    ''' screen is open. The result is handled later, in _FormClosed.
    ''' </summary>
    Private Sub ManejarProveedoresAgregar()
        ' Creamos la pantalla
        _frmActualPantalla = New ElviLin.frmProveedorAgregarEditarVisualizar(IBackgroundSkinBase.enModoPantalla.Agregar)
        ' Show is modeless, so this method returns before the user finishes. The grid must not be
        ' reloaded here.
        _frmActualPantalla.Show(Me)
        ' Lo ponemos en cola
        _actualPantallaAccion = enActualPantallaAccion.Agregar
        ' Registramos el evento de cuando se cierra
        AddHandler _frmActualPantalla.FormClosed, AddressOf _FormClosed

        ' Avisamos que estamos mostrando una pantalla
        _CDSEnviar(AlroVio.enCDS.ActPlugInPantallaAbierta, True, True)

    End Sub

    ''' <summary>
    ''' The search form receives the current criteria, which are Nothing when not searching, so an
    ''' earlier search can be shown again for refinement.
    ''' </summary>
    Private Sub ManejarProveedoresBuscar()
        ' Creamos la pantalla
        _frmActualPantalla = New ElviLin.frmProveedorBuscar(_dicCriterioBusqueda)
        _frmActualPantalla.Show(Me)
        ' Lo ponemos en cola
        _actualPantallaAccion = enActualPantallaAccion.Buscar
        ' Registramos el evento de cuando se cierra
        AddHandler _frmActualPantalla.FormClosed, AddressOf _FormClosed

        ' Avisamos que estamos mostrando una pantalla
        _CDSEnviar(AlroVio.enCDS.ActPlugInPantallaAbierta, True, True)

    End Sub

    ''' <summary>
    ''' The guard matters because the keyboard and double-click paths can reach this method.
    ''' </summary>
    Private Sub ManejarProveedoresEditar()
        If _grdProveedores.ActiveRow IsNot Nothing Then
            ' Creamos la pantalla
            _frmActualPantalla = New ElviLin.frmProveedorAgregarEditarVisualizar(IBackgroundSkinBase.enModoPantalla.Editar, CType(_grdProveedores.ActiveRow.Tag, ProveedorEntity))
            _frmActualPantalla.Show(Me)
            ' Lo ponemos en cola
            _actualPantallaAccion = enActualPantallaAccion.Editar
            ' Registramos el evento de cuando se cierra
            AddHandler _frmActualPantalla.FormClosed, AddressOf _FormClosed

            ' Avisamos que estamos mostrando una pantalla
            _CDSEnviar(AlroVio.enCDS.ActPlugInPantallaAbierta, True, True)
        End If

    End Sub

    ''' <summary>
    ''' Deletion is only confirmed here. The actual delete runs in FormClosedEliminarProveedor once
    ''' the message box reports Borrar.
    ''' </summary>
    Private Sub ManejarProveedoresEliminar()
        Dim proveedor As ProveedorEntity = Nothing
        Dim strMsg As String = String.Empty
        Dim strMostrarMensaje As String = String.Empty

        If _grdProveedores.ActiveRow IsNot Nothing Then
            proveedor = CType(_grdProveedores.ActiveRow.Tag, ProveedorEntity)
            strMsg = MitaVo.SoporteDeIdiomas.TomarTextoConArgs(MitaVo.enIdiomasTextos.tMsgMiTesoreriaProveedorEliminarProveedorNombre, proveedor.NombreProveedor.Trim)
            ' The message box asks yes or no with No as the default button, so pressing Enter does
            ' not delete.
            _frmActualPantalla = New ElviLin.frmMsgBox(MitaVo.SoporteDeIdiomas.TomarTexto(MitaVo.enIdiomasTextos.tToolTSharedPropHerEliminar), strMsg, ElviLin.frmMsgBox.enMsgBoxTipo.PreguntaYesNo, ElviLin.frmMsgBox.enMsgBoxBotones.btnNo)
            ' The entity rides in the form's Tag, so the supplier deleted is the one named in the
            ' question even if the grid's active row changes meanwhile.
            _frmActualPantalla.Tag = proveedor
            _frmActualPantalla.Show(Me)

            ' Lo ponemos en cola
            _actualPantallaAccion = enActualPantallaAccion.Eliminar
            ' Registramos el evento de cuando se cierra
            AddHandler _frmActualPantalla.FormClosed, AddressOf _FormClosed

            ' Avisamos que estamos mostrando una pantalla
            _CDSEnviar(AlroVio.enCDS.ActPlugInPantallaAbierta, True, True)
        End If

    End Sub

    ''' <summary>
    ''' Reads the toggle's checked state, reloads with or without deleted suppliers, and shows the
    ''' Borrado column only when deleted suppliers are listed.
    ''' </summary>
    Private Sub ManejarProveedoresMostrarEliminados()
        Dim bAnterior As Boolean = _bMostrarEliminadosChecked
        Me.Cursor = Cursors.WaitCursor

        Try
            ' The checked state is read from the toolbar button itself, then the grid reloads with
            ' or without deleted suppliers. On an error the previous state is put back, and the
            ' cursor is always restored.
            _bMostrarEliminadosChecked = CType(ToolBar.Toolbars(0).Tools(HER_ProveedoresMostrarEliminados), StateButtonTool).Checked

            ' Actualizamos el grid
            ActualizarDataDelGridProveedores(True, -1)
            ' Actualizamos la columna
            _grdProveedores.DisplayLayout.Bands(0).Columns(COL_EsBorrado).Hidden = Not _bMostrarEliminadosChecked
        Catch ex As Exception
            ' Restores both the flag and the button's checked state, so the toggle and the grid
            ' agree again.
            _bMostrarEliminadosChecked = bAnterior
            CType(ToolBar.Toolbars(0).Tools(HER_ProveedoresMostrarEliminados), StateButtonTool).InitializeChecked(bAnterior)
            ' The reload sets IsLoading before it can fail. Without this reset,
            ' ActualizarHabilitacionYTooltipsParaHerramientas would keep returning early and no
            ' tool state would be refreshed.
            IsLoading = False
            ActualizarHabilitacionYTooltipsParaHerramientas()
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Opens the same supplier form as Edit, but in Visualizar mode, for the active supplier.
    ''' </summary>
    Private Sub ManejarProveedoresVisualizar()
        If _grdProveedores.ActiveRow IsNot Nothing Then
            ' Creamos la pantalla
            _frmActualPantalla = New ElviLin.frmProveedorAgregarEditarVisualizar(IBackgroundSkinBase.enModoPantalla.Visualizar, CType(_grdProveedores.ActiveRow.Tag, ProveedorEntity))
            _frmActualPantalla.Show(Me)
            ' Lo ponemos en cola
            _actualPantallaAccion = enActualPantallaAccion.Visualizar
            ' Registramos el evento de cuando se cierra
            AddHandler _frmActualPantalla.FormClosed, AddressOf _FormClosed

            ' Avisamos que estamos mostrando una pantalla
            _CDSEnviar(AlroVio.enCDS.ActPlugInPantallaAbierta, True, True)
        End If

    End Sub
    ''' <summary>
    ''' Opens the import wizard in supplier mode. It does not depend on an active row.
    ''' </summary>
    Private Sub ManejarProveedoresImportar()
        ' Creamos la pantalla
        _frmActualPantalla = New ElviLin.frmImportarPaso1(enModoImporte.Proveedores)
        _frmActualPantalla.Show(Me)
        ' Lo ponemos en cola
        _actualPantallaAccion = enActualPantallaAccion.Importar
        ' Registramos el evento de cuando se cierra
        AddHandler _frmActualPantalla.FormClosed, AddressOf _FormClosed

        ' Avisamos que estamos mostrando una pantalla
        _CDSEnviar(AlroVio.enCDS.ActPlugInPantallaAbierta, True, True)
    End Sub

    ''' <summary>
    ''' Opens the change-log viewer filtered to the supplier area and the active supplier's id.
    ''' </summary>
    Private Sub ManejarProveedoresVisualizarLogs()
        If _grdProveedores.ActiveRow IsNot Nothing Then
            ' Creamos la pantalla
            _frmActualPantalla = New ElviLin.frmLogsVisualizar(enDBChangeLogArea.Proveedores, CType(_grdProveedores.ActiveRow.Tag, ProveedorEntity).Idproveedor, True)
            _frmActualPantalla.Show(Me)
            ' Lo ponemos en cola
            _actualPantallaAccion = enActualPantallaAccion.VisualizarLogs
            ' Registramos el evento de cuando se cierra
            AddHandler _frmActualPantalla.FormClosed, AddressOf _FormClosed

            ' Avisamos que estamos mostrando una pantalla
            _CDSEnviar(AlroVio.enCDS.ActPlugInPantallaAbierta, True, True)

        End If
    End Sub

#End Region

    ''' <summary>
    ''' Leaves search mode, drops the criteria and reloads all suppliers. True keeps the current
    ''' supplier selected if it is still listed.
    ''' </summary>
    Protected Overrides Sub CancelarModoBuscar()
        EsEnModoBuscar = False
        _dicCriterioBusqueda = Nothing
        ActualizarDataDelGridProveedores(True)
    End Sub

#End Region

#Region "Manejo de formularios"

    ''' <summary>
    ''' Runs when any form opened by a tool closes. It unhooks itself before doing anything else, so
    ''' the handler is never left attached to a disposed form.
    ''' </summary>
    Private Sub _FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)

        ' Sacamos el evento de cerrar
        RemoveHandler _frmActualPantalla.FormClosed, AddressOf _FormClosed

        ' Visualizar and VisualizarLogs have no case here: their forms change nothing, so they are
        ' only disposed.
        Select Case _actualPantallaAccion

            Case enActualPantallaAccion.Agregar
                FormClosedAgregarEditarProveedor()
            Case enActualPantallaAccion.Buscar
                FormClosedBuscarProveedor()
            Case enActualPantallaAccion.Editar
                FormClosedAgregarEditarProveedor()
            Case enActualPantallaAccion.Eliminar
                FormClosedEliminarProveedor()
            Case enActualPantallaAccion.Importar
                FormClosedImportarProveedor()

        End Select

        ' Libero el formulario
        _frmActualPantalla.Dispose()
        ' The field is cleared after Dispose, so no later code can reach the disposed form.
        _frmActualPantalla = Nothing

        ' Avisamos que no estamos mostrando mas una pantalla
        _CDSEnviar(AlroVio.enCDS.ActPlugInPantallaAbierta, False, True)
    End Sub

    ''' <summary>
    ''' Shared by Add and Edit, since both use the same form class and report the saved supplier
    ''' through its Proveedor property.
    ''' </summary>
    Private Sub FormClosedAgregarEditarProveedor()
        Dim frm As ElviLin.frmProveedorAgregarEditarVisualizar = Nothing

        frm = CType(_frmActualPantalla, ElviLin.frmProveedorAgregarEditarVisualizar)

        ' Nothing happens unless the form reports OK.
        If frm.ResultadoDePantalla = ElviLin.enResultadoDePantalla.OK Then

            ' When a supplier is returned, it becomes the active row and its id is broadcast.
            ' Otherwise the grid reloads with the first row active, and -1 is broadcast.
            If frm.Proveedor IsNot Nothing Then
                ActualizarDataDelGridProveedores(True, frm.Proveedor.Idproveedor)
                ' Avisamos al CDS que agregamos un nuevo Proveedor
                _CDSEnviar(AlroVio.enCDS.ModProveedores, frm.Proveedor.Idproveedor, False)
            Else
                ActualizarDataDelGridProveedores(False)
                ' Avisamos al CDS que agregamos un nuevo Proveedor
                _CDSEnviar(AlroVio.enCDS.ModProveedores, -1, False)
            End If

            ' A separate change-log message is sent only when the form says it wrote a log entry.
            If frm.EstaActualizadoLog Then
                ' Avisamos al CDS que agregamos un un log
                _CDSEnviar(AlroVio.enCDS.ModChangeLog, enDBChangeLogArea.Proveedores, True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Performs the confirmed delete, reloads the grid, broadcasts the change, then adjusts the
    ''' change log according to two company parameters.
    ''' </summary>
    Private Sub FormClosedEliminarProveedor()
        Dim empresaActiva As AlroVio.EmpresaSeleccionada = Nothing
        Dim idproveedor As Integer = -1
        Dim strError As String = String.Empty
        Dim proveedor As ProveedorEntity = Nothing

        empresaActiva = AlroVio.SistemaPreferencias.EmpresaSeleccionada

        ' Any result other than Borrar means the user declined, so nothing is deleted.
        If CType(_frmActualPantalla, ElviLin.IPantallaStandard).ResultadoDePantalla = ElviLin.enResultadoDePantalla.Borrar Then
            proveedor = CType(_frmActualPantalla.Tag, ProveedorEntity)
            idproveedor = proveedor.Idproveedor

            Try
                ' The second argument is the negation of
                ' ParametroLogsMantenerLogParaItemEliminados, so it is True when logs are not to
                ' be kept for deleted items.
                SoporteProveedores.EliminarProveedor(proveedor, Not empresaActiva.ParametroLogsMantenerLogParaItemEliminados)

                ' False is passed because the deleted row is gone, and the first row becomes
                ' active, unless the deleted supplier is still listed because deleted suppliers
                ' are being shown.
                ActualizarDataDelGridProveedores(False)

                ' Avisamos que se elimino un proveedor
                _CDSEnviar(AlroVio.enCDS.ModProveedores, -1, False)

                ' Si estamos haciendo logs entonces lo expresamos
                If empresaActiva.ParametroLogsDeClientesYProveedores Then
                    ' When logs are kept, a deletion entry is written whose text is a token
                    ' holding the integer value of the text enum, followed by the supplier name.
                    ' For instance, a value of 12 gives ##**12**## [Name]. When logs are not kept,
                    ' the supplier's existing logs are removed instead.
                    If empresaActiva.ParametroLogsMantenerLogParaItemEliminados Then
                        ' Agregamos el log del proveedor que uqeremos eliminar
                        SoporteChangeLog.AgregarChangeLog(empresaActiva.Empresa.Idempresa, SistemaPreferencias.UsuarioConectado.Usuario.Idusuario, idproveedor, enDBChangeLogArea.Proveedores, enDBChangeLogAccionTipo.Eliminar, "##**n**##".Replace("n", CInt(MitaVo.enIdiomasTextos.tInfoMiTesoreriaProveedorEliminar).ToString) + " [" + proveedor.NombreProveedor.Trim + "].", Nothing)
                        ' Avisamos que se elimino un log
                        _CDSEnviar(AlroVio.enCDS.ModChangeLog, enDBChangeLogArea.Proveedores, True)
                    Else
                        SoporteChangeLog.EliminarChangeLogsParaItem(enDBChangeLogArea.Proveedores, idproveedor, Nothing)
                        _CDSEnviar(AlroVio.enCDS.ModChangeLog, enDBChangeLogArea.Proveedores, True)
                    End If
                End If
            Catch ex As Exception
                ' Only the innermost exception message is shown, after two blank lines, inside the
                ' localised error text.
                strError = Environment.NewLine + Environment.NewLine + TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
                ElviLin.AyudaPantalla.MostrarMensajeModal(Me, MitaVo.SoporteDeIdiomas.TomarTexto(MitaVo.enIdiomasTextos.tToolTSharedPropHerEliminar), MitaVo.SoporteDeIdiomas.TomarTextoConArgs(MitaVo.enIdiomasTextos.tMensajeErrorEliminandoComponente, strError), ElviLin.frmMsgBox.enMsgBoxTipo.OK, ElviLin.frmMsgBox.enMsgBoxBotones.btnOK, "", "", "")
            End Try
        End If

    End Sub

    ''' <summary>
    ''' OK stores the new criteria and turns search mode on. Any other result calls
    ''' CancelarModoBuscar, so cancelling the search form also discards an earlier search.
    ''' </summary>
    Private Sub FormClosedBuscarProveedor()
        Dim frm As ElviLin.frmProveedorBuscar = Nothing

        frm = CType(_frmActualPantalla, ElviLin.frmProveedorBuscar)
        If frm.ResultadoDePantalla = ElviLin.enResultadoDePantalla.OK Then
            EsEnModoBuscar = True
            _dicCriterioBusqueda = frm.CriterioBusqueda
            ActualizarDataDelGridProveedores(True)

        Else
            CancelarModoBuscar()

        End If
    End Sub

    ''' <summary>
    ''' After a successful import, the first added supplier becomes the active row and its id is
    ''' broadcast. If nothing was added, the grid reloads while keeping the current selection.
    ''' </summary>
    Private Sub FormClosedImportarProveedor()
        Dim frm As ElviLin.frmImportarPaso1 = Nothing

        frm = CType(_frmActualPantalla, ElviLin.frmImportarPaso1)
        If frm.ResultadoDePantalla = ElviLin.enResultadoDePantalla.OK Then
            If frm.PrimerItemAgregado IsNot Nothing Then
                ActualizarDataDelGridProveedores(True, CType(frm.PrimerItemAgregado, ProveedorEntity).Idproveedor)
                ' Avisamos al CDS que agregamos un nuevo Provedor
                _CDSEnviar(AlroVio.enCDS.ModProveedores, CType(frm.PrimerItemAgregado, ProveedorEntity).Idproveedor, False)
            Else
                ActualizarDataDelGridProveedores(True)
            End If

            If frm.EstaActualizadoLog Then
                ' Avisamos al CDS que agregamos un un log
                _CDSEnviar(AlroVio.enCDS.ModChangeLog, enDBChangeLogArea.Proveedores, True)
            End If

        End If
    End Sub

#End Region

#Region "Manejo de eventos de control"

    ''' <summary>
    ''' Activating a row changes bHayActivo and bActivoBorrado, so the tools are recomputed.
    ''' </summary>
    Private Sub _gridAfterRowActivate(ByVal sender As Object, ByVal e As EventArgs)
        ActualizarHabilitacionYTooltipsParaHerramientas()
    End Sub

    Private Sub _gridAlarmasKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)

        ' Keys are ignored while a form is open or when any modifier is held, so Ctrl+Delete, for
        ' example, does nothing.
        If Not PlugInPantallaAbierta AndAlso e.Modifiers = Keys.None Then
            Select Case e.KeyCode

                Case Keys.Enter
                    ' Enter edits when editing is allowed and views otherwise, mirroring the F2
                    ' split between Administrador and the other users.
                    If PermiteEditar Then
                        ManejarProveedoresEditar()
                    ElseIf PermiteVisualizar Then
                        ManejarProveedoresVisualizar()
                    End If

                Case Keys.Delete
                    If PermiteEliminar Then
                        ManejarProveedoresEliminar()
                    End If
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Double-click follows the same edit-or-view rule as Enter. It is likewise blocked while a
    ''' form is open.
    ''' </summary>
    Private Sub _gridDoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs)
        If Not PlugInPantallaAbierta Then
            If PermiteEditar Then
                ManejarProveedoresEditar()
            ElseIf PermiteVisualizar Then
                ManejarProveedoresVisualizar()
            End If
        End If
    End Sub

#End Region

#Region "Manejo de los Grid de Mantenimiento"

    ''' <summary>
    ''' Rebuilds the data-source schema and the grid columns for the selected company's user fields.
    ''' The data source is replaced with an empty one, so ActualizarDataDelGridProveedores must run
    ''' afterwards to fill the rows.
    ''' </summary>
    Private Sub InicializarGridColumnasProveedores()
        Dim udsProveedores As Infragistics.Win.UltraWinDataSource.UltraDataSource = Nothing
        Dim ugBand As Infragistics.Win.UltraWinGrid.UltraGridBand = _grdProveedores.DisplayLayout.Bands(0)
        Dim usuariosCamposDeProveedores As CysaTo.CollectionClasses.UsuarioCamposProveedorMasterCollection = Nothing
        Dim ugColumna As UltraGridColumn
        Dim ucdpMaster As UsuarioCamposProveedorMasterEntity = Nothing

        ' IsLoading stays True while the layout is rebuilt, so tool refreshes triggered in between
        ' return early.
        IsLoading = True

        ' Limpiamos el selector de columnas
        _selectorColumnaProveedores.Clear()
        _selectorColumnaProveedores = New SelectorColumna(Me._grdProveedores)

        ' Traemos los diferentes campos de proveedores
        If SistemaPreferencias.EmpresaSeleccionada.Empresa IsNot Nothing Then
            ' With no company selected, an empty collection is used, which leaves only the fixed
            ' columns.
            usuariosCamposDeProveedores = SoporteCamposDeUsuarios.ObtenerCamposDeUsuariosProveedor(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, False)
        Else
            usuariosCamposDeProveedores = New CysaTo.CollectionClasses.UsuarioCamposProveedorMasterCollection
        End If

        udsProveedores = New Infragistics.Win.UltraWinDataSource.UltraDataSource
        ' A new data source means the old rows and the active row are discarded.
        _grdProveedores.DataSource = udsProveedores

        ' BeginInit and EndInit bracket the schema and column changes so the grid and source apply
        ' them together.
        CType(_grdProveedores, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(udsProveedores, System.ComponentModel.ISupportInitialize).BeginInit()

        udsProveedores.Band.Columns.Clear()

        ' El primer dato
        udsProveedores.Band.Columns.Add(COL_Nombre, GetType(String))
        udsProveedores.Band.Columns.Add(COL_Codigo, GetType(String))
        udsProveedores.Band.Columns.Add(COL_NIF, GetType(String))
        udsProveedores.Band.Columns.Add(COL_Cuenta, GetType(String))

        ' Las columnas de campos de proveedores
        For Each ucdpMaster In usuariosCamposDeProveedores
            ' Data-source column order is Nombre, Codigo, NIF, Cuenta, the user fields in
            ' collection order, then Notas and EsBorrado. The row arrays built in
            ' ActualizarDataDelGridProveedores rely on this order.
            udsProveedores.Band.Columns.Add(COL_CampoDeUsuario & ucdpMaster.SecuenciaUsuarioCamposProveedorMaster.ToString, GetType(String))
        Next

        udsProveedores.Band.Columns.Add(COL_Notas, GetType(String))
        udsProveedores.Band.Columns.Add(COL_EsBorrado, GetType(String))

        ' Borramos todas las columnas
        ugBand.Columns.ClearUnbound()

        ' Agregamos la columna del Nombre
        ugColumna = New UltraGridColumn(COL_Nombre)
        ugColumna.Header.VisiblePosition = 0
        ugColumna.Width = 150
        ugColumna.MinWidth = 20
        ugBand.Columns.AddRange(New Object() {ugColumna})
        _selectorColumnaProveedores.AddGridColumnToSelector(ugColumna.Key, String.Empty)
        ' Scroll tips show the supplier name while scrolling.
        _grdProveedores.DisplayLayout.Bands(0).ScrollTipField = ugColumna.Key

        ' Agregamos la columna del Codigo
        ugColumna = New UltraGridColumn(COL_Codigo)
        ugColumna.Header.VisiblePosition = 1
        ugColumna.Width = 150 
        ugColumna.MinWidth = 20
        ugBand.Columns.AddRange(New Object() {ugColumna})
        _selectorColumnaProveedores.AddGridColumnToSelector(ugColumna.Key, String.Empty)

        ' Agregamos la columna del NIF
        ugColumna = New UltraGridColumn(COL_NIF)
        ugColumna.Header.VisiblePosition = 2
        ugColumna.Width = 150 
        ugColumna.MinWidth = 20
        ugBand.Columns.AddRange(New Object() {ugColumna})
        _selectorColumnaProveedores.AddGridColumnToSelector(ugColumna.Key, String.Empty)

        ' Agregamos la columna de la Cuenta
        ugColumna = New UltraGridColumn(COL_Cuenta)
        ugColumna.Header.VisiblePosition = 3
        ugColumna.Width = 150 
        ugColumna.MinWidth = 20
        ugBand.Columns.AddRange(New Object() {ugColumna})
        _selectorColumnaProveedores.AddGridColumnToSelector(ugColumna.Key, String.Empty)

        'Agregamos las diferentes columnas de los campos de usuarios 
        For Each ucdpMaster In usuariosCamposDeProveedores
            ugColumna = New UltraGridColumn(COL_CampoDeUsuario & ucdpMaster.SecuenciaUsuarioCamposProveedorMaster.ToString)
            ugColumna.Header.Caption = ucdpMaster.NombreUsuarioCamposProveedorMaster
            ' The position and the row-array index are both the sequence plus 3. With sequences 1
            ' and 2, the user fields sit at positions 4 and 5, right after Cuenta at 3. This lines
            ' up with the data-source columns only when the sequences run from 1 to the field
            ' count.
            ugColumna.Header.VisiblePosition = ucdpMaster.SecuenciaUsuarioCamposProveedorMaster + 3
            ugColumna.Width = 100
            ugColumna.MinWidth = 20
            ' Only user fields with sequence 1 to 3 start visible; later ones are hidden until
            ' chosen in the column selector.
            ugColumna.Hidden = ucdpMaster.SecuenciaUsuarioCamposProveedorMaster > 3

            ' The notes become the header tooltip only when they are neither null nor empty;
            ' otherwise the tooltip is cleared.
            If Not ucdpMaster.TestCurrentFieldValueForNull(UsuarioCamposProveedorMasterFieldIndex.NotasUsuarioCamposProveedorMaster) _
                And ucdpMaster.NotasUsuarioCamposProveedorMaster.Length > 0 Then
                ugColumna.Header.ToolTipText = ucdpMaster.NotasUsuarioCamposProveedorMaster
            Else
                ugColumna.Header.ToolTipText = String.Empty
            End If
            ugBand.Columns.AddRange(New Object() {ugColumna})
            _selectorColumnaProveedores.AddGridColumnToSelector(ugColumna.Key, ucdpMaster.NombreUsuarioCamposProveedorMaster)
        Next

        ' La columna del Notas
        ugColumna = New UltraGridColumn(COL_Notas)
        ' With 2 user fields, Notas goes to position 6 and Borrado to position 7, after the last
        ' user field.
        ugColumna.Header.VisiblePosition = usuariosCamposDeProveedores.Count + 4
        ugColumna.Width = 100
        ugColumna.MinWidth = 20
        ugColumna.Hidden = True
        ugBand.Columns.AddRange(New Object() {ugColumna})
        _selectorColumnaProveedores.AddGridColumnToSelector(ugColumna.Key, String.Empty)

        ' Agregamos la columna de Borrado
        ugColumna = New UltraGridColumn(COL_EsBorrado)
        ugColumna.Header.VisiblePosition = usuariosCamposDeProveedores.Count + 5
        ugColumna.Width = 70
        ugColumna.MaxWidth = 70
        ugColumna.MinWidth = 20
        ' Borrado is visible only while deleted suppliers are shown. It is not added to the column
        ' selector.
        ugColumna.Hidden = Not _bMostrarEliminadosChecked
        ugBand.Columns.AddRange(New Object() {ugColumna})

        CType(udsProveedores, System.ComponentModel.ISupportInitialize).EndInit()
        CType(_grdProveedores, System.ComponentModel.ISupportInitialize).EndInit()

        IsLoading = False

    End Sub

    ''' <summary>
    ''' Reloads every row from the database for the selected company. It honours search mode and the
    ''' show-deleted flag, then picks an active row and refreshes the tools. iActivoItemID names the
    ''' supplier to reselect. When bEvitarReseleccionarActivo is True and no id is given, the
    ''' currently active supplier is kept. If no matching row is found, the first row becomes
    ''' active.
    ''' </summary>
    Private Sub ActualizarDataDelGridProveedores(ByVal bEvitarReseleccionarActivo As Boolean, _
                                                   Optional ByVal iActivoItemID As Integer = -1)
        Dim colProveedores As ProveedorCollection = Nothing
        Dim uiRowActivo As UltraGridRow = Nothing
        Dim empresa As CysaTo.EntityClasses.EmpresaEntity = Nothing
        Dim empresaActiva As AlroVio.EmpresaSeleccionada = Nothing
        Dim iColumnCount As Integer = -1
        Dim oDatos() As Object = Nothing
        Dim proveedor As ProveedorEntity = Nothing
        Dim uiRowNueva As UltraGridRow = Nothing
        Dim usuarioActivo As AlroVio.UsuarioConectado = Nothing
        Dim usuario As UsuarioEntity = Nothing

        Dim usuarioCampoProveedor As UsuarioCamposProveedorMasterProveedorEntity = Nothing

        colProveedores = Nothing
        proveedor = Nothing
        empresaActiva = Nothing
        empresa = Nothing
        usuarioActivo = Nothing
        usuario = Nothing
        uiRowActivo = Nothing
        iColumnCount = -1
        uiRowNueva = Nothing
        IsLoading = True

        ' Example: with True, supplier 42 active and iActivoItemID at -1, the id becomes 42 and
        ' row 42 is activated again after the reload. With False, the id stays -1, so the first
        ' row wins.
        If bEvitarReseleccionarActivo AndAlso (_grdProveedores.ActiveRow IsNot Nothing And iActivoItemID < 0) Then
            iActivoItemID = CType(_grdProveedores.ActiveRow.Tag, ProveedorEntity).Idproveedor
        End If

        empresaActiva = SistemaPreferencias.EmpresaSeleccionada
        empresa = SistemaPreferencias.EmpresaSeleccionada.Empresa
        usuarioActivo = SistemaPreferencias.UsuarioConectado
        usuario = SistemaPreferencias.UsuarioConectado.Usuario

        ' Traemos los Proveedores que cumplen con la condicion, si es que estamos buscando

        If EsEnModoBuscar Then
            ' In search mode, the stored criteria filter the query, and the show-deleted flag
            ' applies in both branches.
            colProveedores = SoporteProveedores.ObtenerProveedores(empresa.Idempresa, _dicCriterioBusqueda, _bMostrarEliminadosChecked)
        Else
            colProveedores = SoporteProveedores.ObtenerProveedores(empresa.Idempresa, _bMostrarEliminadosChecked)
        End If

        iColumnCount = _grdProveedores.DisplayLayout.Bands(0).Columns.Count
        ' One array is sized to the bound column count and reused for every row. Index 0 to 3 hold
        ' the fixed fields, the user fields follow, and the last two slots hold Notas and Borrado.
        ReDim oDatos(0 To iColumnCount - 1)

        _grdProveedores.BeginUpdate()
        ' BeginUpdate suppresses repainting while the old rows are cleared and the new ones are
        ' added.
        CType(_grdProveedores.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Clear()

        For Each proveedor In colProveedores

            ' The array is cleared for each supplier, so user fields with no stored value stay
            ' blank instead of inheriting the previous supplier's values.
            Array.Clear(oDatos, 0, iColumnCount)

            ' Empty or blank text is shown as "-" so a cell never looks unfilled. The same rule
            ' applies to Codigo, NIF and Cuenta.
            If proveedor.NombreProveedor.Trim.Length = 0 Then
                ' El primer valor
                oDatos(0) = "-"
            Else
                ' El primer valor
                oDatos(0) = proveedor.NombreProveedor.Trim
            End If

            If proveedor.CodigoProveedor.Trim.Length = 0 Then
                oDatos(1) = "-"
            Else
                oDatos(1) = proveedor.CodigoProveedor.Trim
            End If

            If proveedor.Nifproveedor.Trim.Length = 0 Then

                oDatos(2) = "-"
            Else
                oDatos(2) = proveedor.Nifproveedor.Trim
            End If

            If proveedor.CuentaProveedor.Trim.Length = 0 Then
                oDatos(3) = "-"
            Else
                oDatos(3) = proveedor.CuentaProveedor.Trim
            End If

            For Each usuarioCampoProveedor In proveedor.GetMultiUsuarioCamposProveedorMasterProveedor(False)
                ' Values whose user-field master is marked deleted are skipped, since
                ' InicializarGridColumnasProveedores made no column for them.
                If Not usuarioCampoProveedor.GetSingleUsuarioCamposProveedorMaster.EsBorradoUsuarioCamposProveedorMaster Then
                    If usuarioCampoProveedor.ValorUsuarioCamposProveedorMasterProveedor.Length = 0 Then
                        oDatos(usuarioCampoProveedor.GetSingleUsuarioCamposProveedorMaster.SecuenciaUsuarioCamposProveedorMaster + 3) = "-"
                    Else
                        oDatos(usuarioCampoProveedor.GetSingleUsuarioCamposProveedorMaster.SecuenciaUsuarioCamposProveedorMaster + 3) = usuarioCampoProveedor.ValorUsuarioCamposProveedorMasterProveedor
                    End If
                End If
            Next
           
            ' Null or blank notes are shown as "-". Notas always takes the second-to-last slot,
            ' whatever the number of user fields.
            If proveedor.TestCurrentFieldValueForNull(ProveedorFieldIndex.NotasProveedor) Or proveedor.NotasProveedor.Trim.Length = 0 Then
                oDatos(iColumnCount - 2) = "-"
            Else
                oDatos(iColumnCount - 2) = proveedor.NotasProveedor.Trim
            End If

            ' Ahora ponemos si esta borrado
            oDatos(iColumnCount - 1) = AyudaGeneral.ObtenerBooleanComoString(proveedor.EsBorradoProveedor)

            ' Agregamos los datos
            CType(_grdProveedores.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Add(oDatos)

            ' Ponemos el tag
            uiRowNueva = _grdProveedores.Rows(_grdProveedores.Rows.Count - 1)
            ' The grid's last row is taken as the one just added, and its Tag receives the entity
            ' that all actions read back.
            uiRowNueva.Tag = proveedor

            ' Vemos si tenemos que setear el nuevo proveedor
            If proveedor.Idproveedor = iActivoItemID Then
                uiRowActivo = uiRowNueva
            End If
        Next

        _grdProveedores.EndUpdate()

        ' The first sort column's indicator is cleared and then restored, which makes the grid
        ' re-sort the freshly loaded rows in the same direction.
        If _grdProveedores.DisplayLayout.Bands(0).SortedColumns.Count > 0 Then

            ' Uno esta seteada para ordenar
            Dim uCol = _grdProveedores.DisplayLayout.Bands(0).SortedColumns(0)
            Dim sort As SortIndicator = _grdProveedores.DisplayLayout.Bands(0).SortedColumns(0).SortIndicator

            ' hago el Sort... necesitaba resetearlas para que lo haga que no salga el ordenar feo
            uCol.SortIndicator = SortIndicator.None
            uCol.SortIndicator = sort
        End If

        ' Si se debe setear un elemento activo entonces lo hacemos
        If uiRowActivo IsNot Nothing Then
            ' Es el elemento activo
            _grdProveedores.ActiveRow = uiRowActivo
        ElseIf _grdProveedores.Rows.Count > 0 Then
            ' Como no tengo un activo... traigo el primer registro
            _grdProveedores.ActiveRow = _grdProveedores.Rows(0)
        End If

        ' IsLoading is cleared before the tool refresh, since
        ' ActualizarHabilitacionYTooltipsParaHerramientas returns early while it is set.
        IsLoading = False

        ' Actualizamos las habilitaciones del control
        ActualizarHabilitacionYTooltipsParaHerramientas()

        ' Repintamos el control
        Me.Invalidate()
    End Sub


#End Region

End Class
