Imports System.Windows.Forms
Imports Infragistics.Win
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports MitaVo
Imports MitaVo.SoporteDeIdiomas
Imports CysaTo
Imports CysaTo.CollectionClasses
Imports CysaTo.EntityClasses
Imports CysaTo.HelperClasses
Imports GTAccesoCapaDatosSoporte
Imports RalvoNia
Imports DorraVik
Imports enModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla
Imports ElviLin
Imports AlroVio

Public Class ctrlPlugInConfiguracionUsuarios
    Inherits ctrlPlugInBase

#Region " Constantes Mensajes "

#End Region

#Region " Constantes Herramientas "

    Private Const HER_UsuariosAgregar As String = "btnUsuariosAgregar"
    Private Const HER_UsuariosBuscar As String = "btnUsuariosBuscar"
    Private Const HER_UsuariosEditar As String = "btnUsuariosEditar"
    Private Const HER_UsuariosEliminar As String = "btnUsuariosEliminar"
    Private Const HER_UsuariosVisualizar As String = "btnUsuariosVisualizar"
    Private Const HER_UsuariosVisualizarLogs As String = "btnUsuariosVisualizarLogs"
    Private Const HER_UsuariosMostrarEliminados As String = "btnUsuariosMostrarEliminados"
    ''' <summary>
    ''' The cancel-search tool uses this key; HerramientaActivada matches on the same value.
    ''' </summary>
    Private Const HER_UsuariosCancelarBuscar As String = "btnHiddenTop"

#End Region

#Region " Controles "

    Private _grdUsuarios As UltraWinGrid.UltraGrid = Nothing
    Private _selectorColumnaUsuarios As SelectorColumna = Nothing

#End Region

#Region " Constantes Columnas Grids "

    Private Const COL_Iniciales As String = "colIniciales"
    Private Const COL_NombreCompleto As String = "colNombreCompleto"
    Private Const COL_Email As String = "colEmail"
    Private Const COL_Idioma As String = "colIdioma"
    Private Const COL_GruposDeUsuarios As String = "colGruposDeUsuarios"
    Private Const COL_Empresas As String = "colEmpresas"
    Private Const COL_Notas As String = "colNotas"
    ''' <summary>
    ''' Not in the column selector; it is shown only while the show-deleted toggle is on.
    ''' </summary>
    Private Const COL_EsBorrado As String = "colEsBorrado"

#End Region

#Region " Variables Generais "

    Private _fondoDeControl As BackgroundSkinPlugIn = Nothing
    ''' <summary>
    ''' Stays False until the first check on cdsActUsuarioConectado, so until then Add and Edit show
    ''' the license warning.
    ''' </summary>
    Private _licenciaValida As Boolean = False
    Private _bMostrarEliminadosChecked As Boolean = False

    Private _frmActualPantalla As Form = Nothing
    ''' <summary>
    ''' Nothing means no search is active. It is set from the search dialog and passed back to it.
    ''' </summary>
    Private _dicCriterioBusqueda As Dictionary(Of enDBCriterioBusquedaUsuario, Object) = Nothing
    ''' <summary>
    ''' Read by _FormClosed to decide which follow-up runs after a dialog closes.
    ''' </summary>
    Private _actualPantallaAccion As enActualPantallaAccion = enActualPantallaAccion.Nada

#End Region

#Region " Enumeraciones "

    ''' <summary>
    ''' Nada marks a dialog, such as a warning box, that needs no follow-up when it closes.
    ''' </summary>
    Private Enum enActualPantallaAccion
        Nada
        Agregar
        Editar
        Visualizar
        Eliminar
        Buscar
        VisualizarLogs
    End Enum

#End Region

#Region " Inicializar "

    ''' <summary>
    ''' The grid is created in InicializarGrids before InicializarEventosDeControles attaches
    ''' handlers to it. EsInicializar is set only after every step has run.
    ''' </summary>
    Public Sub New()

        ' Este llamado es necesario para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

        'Establecer el Dockstyle
        Dock = DockStyle.Fill

        'Inicializar Herramientas
        InicializarHerramientas()

        'Inicializar Fondo de Control
        InicializarFondoDeControl()

        'Inicializar Títulos
        InicializarTitulos()

        'Inicializar CDS
        InicializarCDS()

        'Inicializar Grids
        InicializarGrids()

        'Inicializar Controles
        InicializarControles()

        'Inicializar Eventos de Controles
        InicializarEventosDeControles()

        Me.EsInicializar = True

    End Sub

    Private Sub InicializarHerramientas()

        ' Each key registered here has a matching case in HerramientaActivada.
        Me._lsToolbarElementKey.Add(Me.HER_UsuariosAgregar)
        Me._lsToolbarElementKey.Add(Me.HER_UsuariosBuscar)
        Me._lsToolbarElementKey.Add(Me.HER_UsuariosEditar)
        Me._lsToolbarElementKey.Add(Me.HER_UsuariosEliminar)
        Me._lsToolbarElementKey.Add(Me.HER_UsuariosMostrarEliminados)
        Me._lsToolbarElementKey.Add(Me.HER_UsuariosVisualizar)
        Me._lsToolbarElementKey.Add(Me.HER_UsuariosVisualizarLogs)
        Me._lsToolbarElementKey.Add(Me.HER_UsuariosCancelarBuscar)

    End Sub

    Private Sub InicializarFondoDeControl()
        _fondoDeControl = New BackgroundSkinPlugIn()
        ' Me.Size is still the designer size of 500 x 500 here, because a control cannot have a
        ' parent yet inside its constructor.
        _fondoDeControl.BackgroundDefineBox(True, Me.Size, 0, -1, 0, -1)

        'set local background for controls that paint background plugin
        ControlBackgroundPaint = _fondoDeControl
    End Sub

    Private Sub InicializarTitulos()

        'Cargar Imágenes de Header
        HeaderImageLarge = My.Resources.Usuario_48x48
        HeaderImageSmall = My.Resources.Usuario_16x16

    End Sub

    Private Sub InicializarCDS()

        'Se necesita para que la sección reciba la indicación de idioma activo
        AgregarCDS(AlroVio.enCDS.cdsActIdioma, New CDSEscribo(AddressOf Me._CDS_ActIdioma))

        'Se necesita para que la sección reciba la indicación de usuario conectado
        AgregarCDS(AlroVio.enCDS.cdsActUsuarioConectado, New CDSEscribo(AddressOf Me._CDS_ActUsuarioConectado))

        'Se necesita para que la sección reciba si hay una pantalla abierta
        AgregarCDS(AlroVio.enCDS.cdsActPlugInPantallaAbierta, New CDSEscribo(AddressOf Me._CDS_ActPlugInPantallaAbierta))

        'Se necesita para que la sección actualice el usuario conectado
        AgregarCDS(AlroVio.enCDS.cdsModEmpresa_ModUsuarioAct, New CDSEscribo(AddressOf Me._CDS_ModEmpresa_ModUsuarioAct))
        ' Three messages share one handler. Each reloads the grid and keeps the active user.
        AgregarCDS(AlroVio.enCDS.cdsModUsuarioTieneEmpresasAsignadas, New CDSEscribo(AddressOf Me._CDS_ModEmpresa_ModUsuarioAct))
        AgregarCDS(AlroVio.enCDS.cdsModUsuario, New CDSEscribo(AddressOf Me._CDS_ModEmpresa_ModUsuarioAct))

        'Se necesita para que la sección actualice las preferencias visuales del usuario
        AgregarCDS(AlroVio.enCDS.cdsModUsuarioActPresentacionVisual, New CDSEscribo(AddressOf Me._CDS_ModUsuarioActPresentacionVisual))

        'Se necesita para que la sección reconfigure el SystemMilliseconds
        AgregarCDS(AlroVio.enCDS.cdsActAL_ActDiaNuevo, New CDSEscribo(AddressOf Me._CDS_ActAL_ActDiaNuevo))
        AgregarCDS(AlroVio.enCDS.cdsActAL_ActDiaYHora, New CDSEscribo(AddressOf Me._CDS_ActAL_ActDiaNuevo))

    End Sub

    Private Sub InicializarGrids()

        'Inicializar Grids
        Me._grdUsuarios = GridSkinPlugIn.GridSkinNormal(Me.Controls, Me.Size, "grdUsuarios", 0, 53, 0)

        'Establecer el objeto con la ducha del control de selección de columnas del grid
        Me._selectorColumnaUsuarios = New SelectorColumna(Me._grdUsuarios)

        'Inicializar Columnas del Grid de Usuarios 
        Me.InicializarGridColumnasUsuarios()

    End Sub

    Private Sub InicializarControles()

    End Sub

    Private Sub InicializarEventosDeControles()

        AddHandler Me._grdUsuarios.AfterRowActivate, AddressOf Me._gridAfterRowActivate
        AddHandler Me._grdUsuarios.KeyDown, AddressOf Me._gridAlarmasKeyDown
        AddHandler Me._grdUsuarios.DoubleClickRow, AddressOf Me._gridDoubleClickRow

    End Sub

    Private Sub LlevarTexto()

        Dim rowUsuario As UltraWinGrid.UltraGridRow = Nothing
        Dim usuario As UsuarioEntity = Nothing

        'Titulo de la seccion
        Me.HeaderName = SoporteDeIdiomas.TomarTexto(4212)

        'Titulo de las columnas
        Me._grdUsuarios.DisplayLayout.Bands(0).Columns(Me.COL_Iniciales).Header.Caption = SoporteDeIdiomas.TomarTexto(12033)
        Me._grdUsuarios.DisplayLayout.Bands(0).Columns(Me.COL_Iniciales).Header.ToolTipText = SoporteDeIdiomas.TomarTexto(75401)

        Me._grdUsuarios.DisplayLayout.Bands(0).Columns(Me.COL_NombreCompleto).Header.Caption = SoporteDeIdiomas.TomarTexto(12015)
        Me._grdUsuarios.DisplayLayout.Bands(0).Columns(Me.COL_NombreCompleto).Header.ToolTipText = SoporteDeIdiomas.TomarTexto(75402)

        Me._grdUsuarios.DisplayLayout.Bands(0).Columns(Me.COL_Email).Header.Caption = SoporteDeIdiomas.TomarTexto(12034)
        Me._grdUsuarios.DisplayLayout.Bands(0).Columns(Me.COL_Email).Header.ToolTipText = SoporteDeIdiomas.TomarTexto(75403)

        Me._grdUsuarios.DisplayLayout.Bands(0).Columns(Me.COL_Idioma).Header.Caption = SoporteDeIdiomas.TomarTexto(12013)
        Me._grdUsuarios.DisplayLayout.Bands(0).Columns(Me.COL_Idioma).Header.ToolTipText = SoporteDeIdiomas.TomarTexto(75407)

        Me._grdUsuarios.DisplayLayout.Bands(0).Columns(Me.COL_GruposDeUsuarios).Header.Caption = SoporteDeIdiomas.TomarTexto(74400)
        Me._grdUsuarios.DisplayLayout.Bands(0).Columns(Me.COL_GruposDeUsuarios).Header.ToolTipText = SoporteDeIdiomas.TomarTexto(75404)

        Me._grdUsuarios.DisplayLayout.Bands(0).Columns(Me.COL_Empresas).Header.Caption = SoporteDeIdiomas.TomarTexto(10018)
        Me._grdUsuarios.DisplayLayout.Bands(0).Columns(Me.COL_Empresas).Header.ToolTipText = SoporteDeIdiomas.TomarTexto(75405)

        Me._grdUsuarios.DisplayLayout.Bands(0).Columns(Me.COL_Notas).Header.Caption = SoporteDeIdiomas.TomarTexto(12014)
        Me._grdUsuarios.DisplayLayout.Bands(0).Columns(Me.COL_Notas).Header.ToolTipText = SoporteDeIdiomas.TomarTexto(75400)

        Me._grdUsuarios.DisplayLayout.Bands(0).Columns(Me.COL_EsBorrado).Header.Caption = SoporteDeIdiomas.TomarTexto(12000)
        Me._grdUsuarios.DisplayLayout.Bands(0).Columns(Me.COL_EsBorrado).Header.ToolTipText = SoporteDeIdiomas.TomarTexto(75406)

        'Llevar texto del selector de columnas
        Me._selectorColumnaUsuarios.LlevatTexto(Me.COL_Iniciales, SoporteDeIdiomas.TomarTexto(12033))
        Me._selectorColumnaUsuarios.LlevatTexto(Me.COL_NombreCompleto, SoporteDeIdiomas.TomarTexto(12015))
        Me._selectorColumnaUsuarios.LlevatTexto(Me.COL_Email, SoporteDeIdiomas.TomarTexto(12034))
        Me._selectorColumnaUsuarios.LlevatTexto(Me.COL_Idioma, SoporteDeIdiomas.TomarTexto(12013))
        Me._selectorColumnaUsuarios.LlevatTexto(Me.COL_GruposDeUsuarios, SoporteDeIdiomas.TomarTexto(74400))
        Me._selectorColumnaUsuarios.LlevatTexto(Me.COL_Empresas, SoporteDeIdiomas.TomarTexto(10018))
        Me._selectorColumnaUsuarios.LlevatTexto(Me.COL_Notas, SoporteDeIdiomas.TomarTexto(12014))

        'Llevar texto en los items del grid
        For Each rowUsuario In Me._grdUsuarios.Rows

            ' Every row must carry a UsuarioEntity in Tag; the cast throws otherwise.
            usuario = DirectCast(rowUsuario.Tag, UsuarioEntity)

            ' The deleted flag is stored as text in the current language, so it is rewritten on
            ' every language change.
            rowUsuario.Cells(Me.COL_EsBorrado).Value = AyudaGeneral.ObtenerBooleanComoString(usuario.EsBorradoUsuario)

        Next

    End Sub

    Private Sub LlevarEstiloTexto()
        GridSkinBase.LlevarGridAltura(_grdUsuarios)
        Invalidate()
    End Sub


#End Region

#Region " Canal de Datos Sistema "

    Private Sub _CDS_ActIdioma(ByVal data As Object)

        'Llevar Nuevo Idioma a la Sección
        Me.LlevarTexto()

    End Sub

    ''' <summary>
    ''' Also mapped to cdsActAL_ActDiaYHora, so a date or time change checks the license again.
    ''' </summary>
    Private Sub _CDS_ActAL_ActDiaNuevo(ByVal data As Object)

        'Verificar la licencia
        _licenciaValida = EsLicenciaValida()

    End Sub

    ''' <summary>
    ''' The grid is reloaded before LlevarTexto, so the captions and the language-dependent
    ''' EsBorrado texts apply to the new rows.
    ''' </summary>
    Private Sub _CDS_ActUsuarioConectado(ByVal data As Object)

        'Verificar la licencia
        _licenciaValida = EsLicenciaValida()

        'Grids
        Me.ActualizarDataDelGridUsuarios(False)

        'Textos
        Me.LlevarTexto()

        'Estilos
        Me.LlevarEstiloTexto()

    End Sub

    ''' <summary>
    ''' data must convert to Boolean. This control sends True when it opens a screen and False in
    ''' _FormClosed.
    ''' </summary>
    Private Sub _CDS_ActPlugInPantallaAbierta(ByVal data As Object)

        'Si se tiene una pantalla abierta, entonces no se puede comandar acciones de Herramientas
        Me.PlugInPantallaAbierta = CBool(data)

        'Actualizar estados de herramientas
        Me.ActualizarHabilitacionYTooltipsParaHerramientas()

    End Sub

    Private Sub _CDS_ModEmpresa_ModUsuarioAct(ByVal data As Object)

        ' Reloads and keeps the currently active user selected.
        Me.ActualizarDataDelGridUsuarios(True)

    End Sub

    Private Sub _CDS_ModUsuarioActPresentacionVisual(ByVal data As Object)

        Me.LlevarEstiloTexto()

    End Sub


#End Region

#Region " Herramientas "

    Protected Overrides Sub ActualizarHabilitacionYTooltipsParaHerramientas()

        Dim blnModuloHabilitadoParaBoton As Boolean = False
        Dim blnHayItemsEnGrid As Boolean = False
        Dim blnHayItemSeleccionado As Boolean = False
        Dim blnItemSeleccionadoEnEstadoBajaLogica As Boolean = False

        Dim strTollTipBoton As String = String.Empty
        Dim strTollTipBotonDeshabilitado As String = String.Empty
        Dim infoInicialUsuarioConectado As UsuarioConectado = Nothing

        ' Tool state is not computed while the control is hidden or the grid is loading.
        ' ActualizarDataDelGridUsuarios calls this again after it sets IsLoading back to False.
        If Not Me.EsVisible Or Me.IsLoading Then Exit Sub

        'Toma la configuracion al momento
        infoInicialUsuarioConectado = SistemaPreferencias.UsuarioConectado

        'Actualizar flags para la habilitación de herramientas
        blnHayItemsEnGrid = (Me._grdUsuarios.Rows.Count > 0)
        blnHayItemSeleccionado = (Me._grdUsuarios.ActiveRow IsNot Nothing)
        ' Rows for logically deleted users disable Edit and Delete further down, but can still be
        ' viewed or have their logs shown.
        If blnHayItemSeleccionado Then blnItemSeleccionadoEnEstadoBajaLogica = DirectCast(DirectCast(Me._grdUsuarios.ActiveRow.Tag, UsuarioEntity).EsBorradoUsuario, Boolean)

        'Tomar la mejor coincidencia de folder, pantalla y usuario en permisos y actualizar las herramientas con ese resultado y acciones del usuario
        'UsuarioAgregar

        If infoInicialUsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.AperturaPantallaUsuarios) Or infoInicialUsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.AgregarUsuarios) Then

            'Tool set as enabled
            blnModuloHabilitadoParaBoton = True

            'Actualizar propiedades de la propiedad 
            Me.PermiteAgregar = Not Me.PlugInPantallaAbierta

            'Actualizar tooltip
            strTollTipBoton = SoporteDeIdiomas.TomarTexto(74200)

            'Establecer el tooltip de deshabilitado
            strTollTipBotonDeshabilitado = String.Empty

            If Me.PlugInPantallaAbierta Then
                'Mensaje de Pantalla Abierta
                strTollTipBotonDeshabilitado = SoporteDeIdiomas.TomarTexto(14000)
            End If

        Else

            'Tool set as disabled
            blnModuloHabilitadoParaBoton = False

            'Actualizar propiedades
            Me.PermiteAgregar = False

            'Establecer el tooltip
            strTollTipBoton = String.Empty
            strTollTipBotonDeshabilitado = String.Empty

        End If

        Me.ActualizarHabilitacionYTooltipsParaHerramientas(Me.HER_UsuariosAgregar, blnModuloHabilitadoParaBoton, Me.PermiteAgregar, strTollTipBoton, strTollTipBotonDeshabilitado, Shortcut.F3)

        'UsuariosBuscar
        'anda siempre

        'Tool set as enabled
        blnModuloHabilitadoParaBoton = True

        'Actualizar si se permite buscar
        Me.PermiteBuscar = (Not Me.PlugInPantallaAbierta) And (blnHayItemsEnGrid Or Me.EsEnModoBuscar)

        'Establecer el tooltip
        strTollTipBoton = SoporteDeIdiomas.TomarTexto(74201)

        'Establecer el tooltip de deshabilitado
        strTollTipBotonDeshabilitado = String.Empty
        ' The disabled tooltip shows only the first reason that applies, in this order: empty
        ' grid, then no selection, then deleted item, then an open screen.
        If Not blnHayItemsEnGrid And Not Me.EsEnModoBuscar Then
            strTollTipBotonDeshabilitado = SoporteDeIdiomas.TomarTexto(14001)
        ElseIf Me.PlugInPantallaAbierta Then
            'Mensaje de Pantalla Abierta
            strTollTipBotonDeshabilitado = SoporteDeIdiomas.TomarTexto(14000)
        End If

        'Actualizar herramienta
        Me.ActualizarHabilitacionYTooltipsParaHerramientas(Me.HER_UsuariosBuscar, blnModuloHabilitadoParaBoton, Me.PermiteBuscar, strTollTipBoton, strTollTipBotonDeshabilitado, Shortcut.F5)

        'UsuariosEditar
        If infoInicialUsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.AperturaPantallaUsuarios) Then

            'Actualizar que tool theoritically está disponible
            blnModuloHabilitadoParaBoton = True

            'Se permite editar ?
            Me.PermiteEditar = Not Me.PlugInPantallaAbierta And blnHayItemsEnGrid And blnHayItemSeleccionado And Not blnItemSeleccionadoEnEstadoBajaLogica

            'Establecer el tooltip
            strTollTipBoton = SoporteDeIdiomas.TomarTexto(74202)

            'Tooltip de deshabilitado
            strTollTipBotonDeshabilitado = String.Empty
            If Not blnHayItemsEnGrid Then
                strTollTipBotonDeshabilitado = SoporteDeIdiomas.TomarTexto(14001)
            ElseIf Not blnHayItemSeleccionado Then
                strTollTipBotonDeshabilitado = SoporteDeIdiomas.TomarTexto(14002)
            ElseIf blnItemSeleccionadoEnEstadoBajaLogica Then
                strTollTipBotonDeshabilitado = SoporteDeIdiomas.TomarTextoConArgs(14003, SoporteDeIdiomas.TomarTexto(75200))
            ElseIf Me.PlugInPantallaAbierta Then
                'Mensaje de Pantalla Abierta
                strTollTipBotonDeshabilitado = SoporteDeIdiomas.TomarTexto(14000)
            End If

        Else

            'Actualizar que tool theoritically está disponible
            blnModuloHabilitadoParaBoton = False

            'Se permite editar ?
            Me.PermiteEditar = False

            'Establecer el tooltip
            strTollTipBoton = String.Empty

            'Tooltip de deshabilitado
            strTollTipBotonDeshabilitado = String.Empty

        End If

        Me.ActualizarHabilitacionYTooltipsParaHerramientas(Me.HER_UsuariosEditar, blnModuloHabilitadoParaBoton, Me.PermiteEditar, strTollTipBoton, strTollTipBotonDeshabilitado, Shortcut.F2)

        'UsuariosEliminar
        If infoInicialUsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.AperturaPantallaUsuarios) Then

            'Actualizar que tool theoritically está disponible
            blnModuloHabilitadoParaBoton = True

            'Se permite eliminar ?
            Me.PermiteEliminar = Not Me.PlugInPantallaAbierta And blnHayItemsEnGrid And blnHayItemSeleccionado And Not blnItemSeleccionadoEnEstadoBajaLogica

            'Establecer el tooltip
            strTollTipBoton = SoporteDeIdiomas.TomarTexto(74203)

            'Tooltip de deshabilitado
            strTollTipBotonDeshabilitado = String.Empty
            If Not blnHayItemsEnGrid Then
                strTollTipBotonDeshabilitado = SoporteDeIdiomas.TomarTexto(14001)
            ElseIf Not blnHayItemSeleccionado Then
                strTollTipBotonDeshabilitado = SoporteDeIdiomas.TomarTexto(14002)
            ElseIf blnItemSeleccionadoEnEstadoBajaLogica Then
                strTollTipBotonDeshabilitado = SoporteDeIdiomas.TomarTextoConArgs(14003, SoporteDeIdiomas.TomarTexto(75200))
            ElseIf Me.PlugInPantallaAbierta Then
                'Mensaje de Pantalla Abierta
                strTollTipBotonDeshabilitado = SoporteDeIdiomas.TomarTexto(14000)
            End If

        Else

            'Actualizar que tool theoritically está disponible
            blnModuloHabilitadoParaBoton = False

            'Se permite eliminar ?
            Me.PermiteEliminar = False

            'Establecer el tooltip
            strTollTipBoton = String.Empty

            'Tooltip de deshabilitado
            strTollTipBotonDeshabilitado = String.Empty

        End If

        Me.ActualizarHabilitacionYTooltipsParaHerramientas(Me.HER_UsuariosEliminar, blnModuloHabilitadoParaBoton, Me.PermiteEliminar, strTollTipBoton, strTollTipBotonDeshabilitado, Shortcut.F4)

        'UsuariosVisualizar
        If Not infoInicialUsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.AperturaPantallaUsuarios) Then

            'Actualizar que tool theoritically está disponible
            blnModuloHabilitadoParaBoton = True

            'Se permite visualizar ?
            Me.PermiteVisualizar = Not Me.PlugInPantallaAbierta And blnHayItemsEnGrid And blnHayItemSeleccionado

            'Establecer el tooltip
            strTollTipBoton = SoporteDeIdiomas.TomarTexto(74204)

            'Tooltip de deshabilitado
            strTollTipBotonDeshabilitado = String.Empty
            If Not blnHayItemsEnGrid Then
                strTollTipBotonDeshabilitado = SoporteDeIdiomas.TomarTexto(14001)
            ElseIf Not blnHayItemSeleccionado Then
                strTollTipBotonDeshabilitado = SoporteDeIdiomas.TomarTexto(14002)
            ElseIf Me.PlugInPantallaAbierta Then
                'Mensaje de Pantalla Abierta
                strTollTipBotonDeshabilitado = SoporteDeIdiomas.TomarTexto(14000)
            End If

        Else

            'Actualizar que tool theoritically está disponible
            blnModuloHabilitadoParaBoton = False

            'Se permite visualizar ?
            Me.PermiteVisualizar = False

            'Establecer el tooltip
            strTollTipBoton = String.Empty

            'Tooltip de deshabilitado
            strTollTipBotonDeshabilitado = String.Empty

        End If

        Me.ActualizarHabilitacionYTooltipsParaHerramientas(Me.HER_UsuariosVisualizar, blnModuloHabilitadoParaBoton, Me.PermiteVisualizar, strTollTipBoton, strTollTipBotonDeshabilitado, Shortcut.F2)

        'UsuariosVisualizarLogs
        If infoInicialUsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.VisualizarLogs) Then

            'Actualizar que tool theoritically está disponible
            blnModuloHabilitadoParaBoton = True

            'Se permite visualizar los logs del item seleccionado ?
            Me.PermiteVisualizarLogs = Not Me.PlugInPantallaAbierta And blnHayItemsEnGrid And blnHayItemSeleccionado

            'Set the tooltip
            strTollTipBoton = SoporteDeIdiomas.TomarTexto(75000)

            'Tooltip de deshabilitado
            strTollTipBotonDeshabilitado = String.Empty
            If Not blnHayItemsEnGrid Then
                strTollTipBotonDeshabilitado = SoporteDeIdiomas.TomarTexto(14001)
            ElseIf Not blnHayItemSeleccionado Then
                strTollTipBotonDeshabilitado = SoporteDeIdiomas.TomarTexto(14002)
            ElseIf Me.PlugInPantallaAbierta Then
                'Mensaje de Pantalla Abierta
                strTollTipBotonDeshabilitado = SoporteDeIdiomas.TomarTexto(14000)
            End If

        Else

            'Actualizar que tool theoritically está disponible
            blnModuloHabilitadoParaBoton = False

            'Se permite visualizar los logs del item seleccionado ?
            Me.PermiteVisualizarLogs = False

            'Establecer el tooltip
            strTollTipBoton = String.Empty

            'Tooltip de deshabilitado
            strTollTipBotonDeshabilitado = String.Empty

        End If

        Me.ActualizarHabilitacionYTooltipsParaHerramientas(Me.HER_UsuariosVisualizarLogs, blnModuloHabilitadoParaBoton, Me.PermiteVisualizarLogs, strTollTipBoton, strTollTipBotonDeshabilitado, Shortcut.F7)

        'UsuariosMostrarEliminados
        If infoInicialUsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.AperturaPantallaUsuarios) Or infoInicialUsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.AgregarUsuarios) Then

            'Actualizar que tool theoritically está disponible
            blnModuloHabilitadoParaBoton = True

            'Se permite mostrar/ocultar items borrados
            Me.PermiteMostrarOcultar = True

            'Establecer el tooltip
            strTollTipBotonDeshabilitado = String.Empty

            'Establecer el tooltip
            If Me._bMostrarEliminadosChecked Then
                'Mensaje de Estado ON
                strTollTipBoton = SoporteDeIdiomas.TomarTexto(74206)
            Else
                'Mensaje de Estado OFF
                strTollTipBoton = SoporteDeIdiomas.TomarTexto(74207)
            End If

        Else

            'Actualizar que tool theoritically está disponible
            blnModuloHabilitadoParaBoton = False

            'Se permite visualizar el listado de bajas ?
            Me.PermiteMostrarOcultar = False

            'Establecer el tooltip
            strTollTipBoton = String.Empty
            strTollTipBotonDeshabilitado = String.Empty

        End If

        Me.ActualizarHabilitacionYTooltipsParaHerramientas(Me.HER_UsuariosMostrarEliminados, blnModuloHabilitadoParaBoton, Me.PermiteMostrarOcultar, strTollTipBoton, strTollTipBotonDeshabilitado, Shortcut.F12)

    End Sub

    Protected Overrides Sub HerramientaActivada(ByVal strNombreDeHerramienta As String)

        Select Case strNombreDeHerramienta
            Case Me.HER_UsuariosAgregar : Me.ManejarUsuariosAgregar()
            Case Me.HER_UsuariosBuscar : Me.ManejarUsuariosBuscar()
            Case Me.HER_UsuariosEditar : Me.ManejarUsuariosEditar()
            Case Me.HER_UsuariosEliminar : Me.ManejarUsuariosEliminar()
            Case Me.HER_UsuariosMostrarEliminados : Me.ManejarUsuariosMostrarEliminados()
            Case Me.HER_UsuariosVisualizar : Me.ManejarUsuariosVisualizar()
            Case Me.HER_UsuariosVisualizarLogs : Me.ManejarUsuariosVisualizarLogs()
            Case Me.HER_UsuariosCancelarBuscar
                Me.CancelarModoBuscar()
        End Select

    End Sub

#Region " Manejar Herramientas de Usuarios "

    ''' <summary>
    ''' When the license check failed, a warning box opens instead of the editor, with action Nada.
    ''' The close handler and the open-screen flag still apply, so closing the warning enables the
    ''' tools again.
    ''' </summary>
    Private Sub ManejarUsuariosAgregar()

        'Si este mensaje está mostrándose, entonces no esta disponible ésta opción
        If _licenciaValida = False Then

            Me._frmActualPantalla = New frmMsgBox(TomarTexto(80200), TomarTexto(81615) & " " & TomarTexto(81618), frmMsgBox.enMsgBoxTipo.Warning, frmMsgBox.enMsgBoxBotones.OK)
            Me._frmActualPantalla.Show(Me)
            Me._actualPantallaAccion = enActualPantallaAccion.Nada

        Else

            'Crear ventana
            Me._frmActualPantalla = New frmUsuarioAgregarEditarVisualizar(enModoPantalla.Agregar)
            Me._frmActualPantalla.Show(Me)
            Me._actualPantallaAccion = enActualPantallaAccion.Agregar

        End If

        'Agregar Handlers
        AddHandler _frmActualPantalla.FormClosed, AddressOf _FormClosed

        'Marcar que hay una pantalla abierta
        Me._CDSEnviar(AlroVio.enCDS.cdsActPlugInPantallaAbierta, True, True)

    End Sub

    Private Sub ManejarUsuariosBuscar()

        'Crear ventana
        Me._frmActualPantalla = New frmUsuarioBuscar(Me._dicCriterioBusqueda)
        Me._frmActualPantalla.Show(Me)
        Me._actualPantallaAccion = enActualPantallaAccion.Buscar

        'Agregar Handlers
        AddHandler Me._frmActualPantalla.FormClosed, AddressOf Me._FormClosed

        'Marcar que hay una pantalla abierta
        Me._CDSEnviar(enCDS.cdsActPlugInPantallaAbierta, True, True)

    End Sub

    Private Sub ManejarUsuariosEditar()

        If Me._grdUsuarios.ActiveRow Is Nothing Then Exit Sub

        'Si este mensaje está mostrándose, entonces no esta disponible ésta opción
        If _licenciaValida = False Then

            Me._frmActualPantalla = New frmMsgBox(TomarTexto(80200), TomarTexto(81615) & " " & TomarTexto(81619), frmMsgBox.enMsgBoxTipo.Warning, frmMsgBox.enMsgBoxBotones.OK)
            Me._frmActualPantalla.Show(Me)
            Me._actualPantallaAccion = enActualPantallaAccion.Nada

        Else

            'Crear ventana
            Me._frmActualPantalla = New frmUsuarioAgregarEditarVisualizar(enModoPantalla.Editar, DirectCast(Me._grdUsuarios.ActiveRow.Tag, UsuarioEntity))
            Me._frmActualPantalla.Show(Me)
            Me._actualPantallaAccion = enActualPantallaAccion.Editar

        End If

        'Agregar Handlers
        AddHandler Me._frmActualPantalla.FormClosed, AddressOf Me._FormClosed

        'Marcar que hay una pantalla abierta
        Me._CDSEnviar(enCDS.cdsActPlugInPantallaAbierta, True, True)

    End Sub

    ''' <summary>
    ''' Each check below sets cancelar to False to stop the deletion and shows its own message.
    ''' Deletion goes ahead only while cancelar is still True after all three: the user is not the
    ''' connected user, the system permission check passes, and the user is not the only admin of a
    ''' company.
    ''' </summary>
    Private Sub ManejarUsuariosEliminar()

        Dim usuario As UsuarioEntity = Nothing
        Dim grupoUsuarioTieneTodosLosPermisoDelSistema As Boolean = False
        Dim strMensaje2 As String = String.Empty
        Dim grupoUsuario As UsuarioGrupoEntity = Nothing
        Dim usuarioEsSistemaAdministrador As Boolean = False
        Dim infoEmpresa As EmpresaEntity = Nothing
        Dim infoEmpresaUsuarioEsAdministrador As EmpresaUsuarioEntity = Nothing
        Dim usuarioEsUnicoAdmnistrador As Boolean = False
        Dim cancelar As Boolean = True

        If Not Me._grdUsuarios.ActiveRow Is Nothing Then

            'Obtener el usuarioEntity activo
            usuario = DirectCast(Me._grdUsuarios.ActiveRow.Tag, UsuarioEntity)

            'No se puede eliminar el usuario conectado
            If usuario.Idusuario = SistemaPreferencias.UsuarioConectado.Usuario.Idusuario Then

                'Mensaje
                strMensaje2 = TomarTexto(75600)

                'Mostrar mensaje de no se puede borrar el usuario
                Me._frmActualPantalla = New frmMsgBox(TomarTexto(74203), strMensaje2, frmMsgBox.enMsgBoxTipo.Information, frmMsgBox.enMsgBoxBotones.OK)
                Me._frmActualPantalla.Show(Me)
                Me._actualPantallaAccion = enActualPantallaAccion.Nada

                'Cancelar
                cancelar = False

            End If

            'No se eliminar un usuario si es el unico con permisos de sistema ya que no se podría ingresar mas con acceso pleno.
            If cancelar Then

                grupoUsuarioTieneTodosLosPermisoDelSistema = False

                ' If any of the user's groups has exactly
                ' SoporteUsuarios.TieneNroOfPermisosSistema permissions, the
                ' TieneSistemaAdministrador check is skipped. Otherwise TieneSistemaAdministrador
                ' must return True, or the deletion is blocked with message 75601.
                For Each grupoUsuario In usuario.GetMultiUsuarioGrupoCollectionViaUsuarioUsuarioGrupo(False)

                    'El grupo de usuario tienen permisosistema (todos)?, una vez que hay uno se sale de la condicion
                    If grupoUsuario.GetMultiUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso(False).Count = SoporteUsuarios.TieneNroOfPermisosSistema Then
                        grupoUsuarioTieneTodosLosPermisoDelSistema = True : Exit For
                    End If

                Next

                If grupoUsuarioTieneTodosLosPermisoDelSistema = False Then

                    'Verificar que el usuario esta asignado al grupo de usuarios Administradores 
                    usuarioEsSistemaAdministrador = SoporteUsuarios.TieneSistemaAdministrador(usuario.Idusuario)

                    'Si no está asignado al grupo de usuarios administradores mostrar mensaje de error 
                    If usuarioEsSistemaAdministrador = False Then

                        'Mensaje
                        strMensaje2 = TomarTexto(75601)

                        'Mostrar mensaje de error 
                        Me._frmActualPantalla = New frmMsgBox(TomarTexto(74203), strMensaje2, frmMsgBox.enMsgBoxTipo.Information, frmMsgBox.enMsgBoxBotones.OK)
                        Me._frmActualPantalla.Show(Me)
                        Me._actualPantallaAccion = enActualPantallaAccion.Nada

                        'Cancelar
                        cancelar = False

                    End If

                End If

            End If

            'No se eliminar si se trata de un Administrador único de una Empresa, no se puede ingresar mas con acceso de Admon.
            If cancelar Then

                ' The first company that blocks the deletion stops the loop, and its name goes
                ' into message 75602.
                For Each infoEmpresa In usuario.GetMultiEmpresaCollectionViaEmpresaUsuario(False)

                    ' Assume the user is the only admin until another EmpresaUsuario link with
                    ' EsEmpresaAdministrador is found. The user's own flag is never read. Example:
                    ' company links for users 5 (admin) and 9 (not admin). Deleting 9 is allowed
                    ' because 5 is an admin; deleting 5 is blocked.
                    usuarioEsUnicoAdmnistrador = True

                    For Each infoEmpresaUsuarioEsAdministrador In infoEmpresa.GetMultiEmpresaUsuario(False)

                        If Not infoEmpresaUsuarioEsAdministrador.Idusuario = usuario.Idusuario And infoEmpresaUsuarioEsAdministrador.EsEmpresaAdministrador Then
                            usuarioEsUnicoAdmnistrador = False : Exit For
                        End If

                    Next

                    If usuarioEsUnicoAdmnistrador Then

                        'Mensaje
                        strMensaje2 = TomarTextoConArgs(75602, infoEmpresa.NombreEmpresa)

                        'Mostrar mensaje de error 
                        Me._frmActualPantalla = New frmMsgBox(TomarTexto(74203), strMensaje2, frmMsgBox.enMsgBoxTipo.Information, frmMsgBox.enMsgBoxBotones.OK)
                        Me._frmActualPantalla.Show(Me)
                        Me._actualPantallaAccion = enActualPantallaAccion.Nada

                        'Cancelar
                        cancelar = False : Exit For

                    End If

                Next

            End If

            'Eliminar usuario
            If cancelar Then

                'Mensaje
                strMensaje2 = TomarTextoConArgs(75603, usuario.NombreUsuario.Trim)

                'Crear pantalla
                Me._frmActualPantalla = New frmMsgBox(TomarTexto(74203), strMensaje2, frmMsgBox.enMsgBoxTipo.Question, frmMsgBox.enMsgBoxBotones.YesNoCancel)
                ' The entity rides on the dialog's Tag so FormClosedEliminarUsuario deletes the
                ' user who was confirmed, whatever row is active when the dialog closes.
                Me._frmActualPantalla.Tag = usuario

                'Mostrar pantalla
                Me._frmActualPantalla.Show(Me)

                'Actualizar tipo de pantalla actual activa
                Me._actualPantallaAccion = enActualPantallaAccion.Eliminar

                'Agregar Handler
                AddHandler Me._frmActualPantalla.FormClosed, AddressOf Me._FormClosed

                'Marcar que hay una pantalla abierta
                Me._CDSEnviar(enCDS.cdsActPlugInPantallaAbierta, True, True)

            End If

        End If

    End Sub

    Private Sub ManejarUsuariosMostrarEliminados()

        'Cambiar cursor
        Me.Cursor = Cursors.WaitCursor

        Try

            'Actualizar variable de mostrar eliminados
            Me._bMostrarEliminadosChecked = DirectCast(Me.ToolBar.Toolbars(0).Tools(Me.HER_UsuariosMostrarEliminados), UltraWinToolbars.StateButtonTool).Checked

            'Recargar grid
            Me.ActualizarDataDelGridUsuarios(True)

            'Mostrar la columna de EsBorrado
            Me._grdUsuarios.DisplayLayout.Bands(0).Columns(Me.COL_EsBorrado).Hidden = Not Me._bMostrarEliminadosChecked

        Catch ex As Exception
            Me.IsLoading = False
            Me.ActualizarHabilitacionYTooltipsParaHerramientas()
            AyudaPantalla.MostrarMensajeModal(Me, Me.HeaderName, TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, "", "", "")
        Finally
            ' The cursor is restored in every case, since exceptions in the block are caught and
            ' shown.
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub ManejarUsuariosVisualizar()

        If Me._grdUsuarios.ActiveRow Is Nothing Then Exit Sub

        'Crear y mostrar pantalla
        Me._frmActualPantalla = New frmUsuarioAgregarEditarVisualizar(enModoPantalla.Visualizar, DirectCast(Me._grdUsuarios.ActiveRow.Tag, UsuarioEntity))
        Me._frmActualPantalla.Show(Me)
        Me._actualPantallaAccion = enActualPantallaAccion.Visualizar

        'Agregar Handlers
        AddHandler Me._frmActualPantalla.FormClosed, AddressOf Me._FormClosed

        'Marcar que hay una pantalla abierta
        Me._CDSEnviar(AlroVio.enCDS.cdsActPlugInPantallaAbierta, True, True)


    End Sub

    Private Sub ManejarUsuariosVisualizarLogs()

        If Me._grdUsuarios.ActiveRow Is Nothing Then Exit Sub

        'Crear y mostrar pantalla
        Me._frmActualPantalla = New frmLogsVisualizar(enDBChangeLogArea.Usuario, DirectCast(Me._grdUsuarios.ActiveRow.Tag, UsuarioEntity).Idusuario, True)
        Me._frmActualPantalla.Show(Me)
        Me._actualPantallaAccion = enActualPantallaAccion.VisualizarLogs

        'Agregar Handlers
        AddHandler Me._frmActualPantalla.FormClosed, AddressOf Me._FormClosed

        'Marcar que hay una pantalla abierta
        Me._CDSEnviar(AlroVio.enCDS.cdsActPlugInPantallaAbierta, True, True)

    End Sub

#End Region

#End Region

#Region " Manejar Formularios "

    ''' <summary>
    ''' Runs for every dialog this control opens, including the warning boxes. Agregar, Buscar,
    ''' Editar and Eliminar each have follow-up work; Nada, Visualizar and VisualizarLogs only
    ''' release the screen. The follow-up methods read results from _frmActualPantalla, so Dispose
    ''' must come after them. The open-screen flag is cleared last, after any reload.
    ''' </summary>
    Private Sub _FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)

        ' The handler is removed before anything else so the disposed form keeps no reference back
        ' to this control.
        RemoveHandler Me._frmActualPantalla.FormClosed, AddressOf _FormClosed

        Select Case Me._actualPantallaAccion
            Case enActualPantallaAccion.Agregar : Me.FormClosedAgregarUsuario()
            Case enActualPantallaAccion.Buscar : Me.FormClosedBuscarUsuario()
            Case enActualPantallaAccion.Editar : Me.FormClosedEditarUsuario()
            Case enActualPantallaAccion.Eliminar : Me.FormClosedEliminarUsuario()
        End Select

        'Liberar pantalla
        Me._frmActualPantalla.Dispose()
        Me._frmActualPantalla = Nothing

        'Marcar que no hay una pantalla abierta
        Me._CDSEnviar(AlroVio.enCDS.cdsActPlugInPantallaAbierta, False, True)

    End Sub

#Region " Formulario Agregar Usuario "

    ''' <summary>
    ''' With the new user's id the reload activates that row. Without a returned user the first row
    ''' is activated.
    ''' </summary>
    Private Sub FormClosedAgregarUsuario()

        Dim pantalla As frmUsuarioAgregarEditarVisualizar = Nothing

        pantalla = DirectCast(Me._frmActualPantalla, frmUsuarioAgregarEditarVisualizar)

        If pantalla.ResultadoDePantalla = enResultadoDePantalla.Cambiado Then

            If pantalla.Usuario IsNot Nothing Then
                Me.ActualizarDataDelGridUsuarios(True, pantalla.Usuario.Idusuario)
            Else
                Me.ActualizarDataDelGridUsuarios(False)
            End If

            ' cdsActTipo_ItemSeleccionado goes out only when the dialog wrote a change log.
            Me._CDSEnviar(AlroVio.enCDS.cdsActAL_ActArea, Nothing, False)
            If pantalla.EstaActualizadoLog Then Me._CDSEnviar(AlroVio.enCDS.cdsActTipo_ItemSeleccionado, enDBChangeLogArea.Usuario, True)

        End If

    End Sub

#End Region

#Region " Formulario Buscar Usuario "

    ''' <summary>
    ''' Closing the search dialog with any result other than Cambiado also ends an active search and
    ''' reloads the full list.
    ''' </summary>
    Private Sub FormClosedBuscarUsuario()

        Dim pantalla As frmUsuarioBuscar = Nothing

        pantalla = DirectCast(Me._frmActualPantalla, frmUsuarioBuscar)

        If pantalla.ResultadoDePantalla = enResultadoDePantalla.Cambiado Then

            'Marcar que estoy en modo Buscar para que el selector de activo tome los elementos del Buscar
            Me.EsEnModoBuscar = True

            'Tomar el criterio de búsqueda del formulario de Buscar
            Me._dicCriterioBusqueda = pantalla.CriterioBusqueda

            'Mostrar los items que dan el criterio de búsqueda
            Me.ActualizarDataDelGridUsuarios(True)

        Else

            'Si hay una búsqueda activa, cancelar la búsqueda activa
            Me.CancelarModoBuscar()

        End If

    End Sub

#End Region

#Region " Formulario Editar Usuario "

    ''' <summary>
    ''' When the edited user is the connected user, SistemaPreferencias is updated before
    ''' cdsModUsuario is sent, so receivers see the new data. The culture is changed before
    ''' cdsActIdioma, so LlevarTexto and other receivers read texts in the new language.
    ''' </summary>
    Private Sub FormClosedEditarUsuario()

        Dim pantalla As frmUsuarioAgregarEditarVisualizar = Nothing

        pantalla = DirectCast(Me._frmActualPantalla, frmUsuarioAgregarEditarVisualizar)

        If pantalla.ResultadoDePantalla = enResultadoDePantalla.Cambiado Then

            'Mostrar los items tal como se hizo el cambio
            Me.ActualizarDataDelGridUsuarios(True, pantalla.Usuario.Idusuario)

            'Actualizaciones en datos del usuario conectado
            If pantalla.Usuario.Idusuario = SistemaPreferencias.UsuarioConectado.Usuario.Idusuario Then

                'Actualizar nuevo DB usuario
                SistemaPreferencias.UsuarioConectado.LlevarUsuario(pantalla.Usuario)
                ' Sent after LlevarUsuario so listeners read the updated connected user.
                Me._CDSEnviar(enCDS.cdsModUsuario, Nothing, False)


                'Enviar nuevo grupo de usuarios
                If pantalla.GrupoUsuarioCambiar Then Me._CDSEnviar(enCDS.cdsModUsuarioGrupoNuevo, Nothing, False)

                'Parsear el idioma del usuario y llevarlo a los datos de configuración del usuario conectado y al sistema de idiomas de la aplicación. Enviar mensaje de Cambio de idioma al sistema
                If pantalla.IdiomaCambiar Then

                    'Llevar el nuevo idioma al soporte de idiomas
                    SoporteDeIdiomas.LlevarActualInfoCultura(pantalla.Usuario.IdiomaUsuario)

                    'Enviar el evento de CambioDeIdioma
                    Me._CDSEnviar(enCDS.cdsActIdioma, Nothing, True)

                End If

            End If

            Me._CDSEnviar(AlroVio.enCDS.cdsActAL_ActArea, Nothing, False)
            If pantalla.EstaActualizadoLog Then Me._CDSEnviar(AlroVio.enCDS.cdsActTipo_ItemSeleccionado, enDBChangeLogArea.Usuario, True)

        End If

    End Sub

#End Region

#Region " Formulario Eliminar Usuario "

    Private Sub FormClosedEliminarUsuario()

        Dim strMensajeDeErrorDelSistema As String = String.Empty
        Dim usuario As UsuarioEntity = Nothing
        Dim idUsuario As Integer = -1
        Dim empresaSeleccionadaInfo As EmpresaSeleccionada = Nothing

        empresaSeleccionadaInfo = SistemaPreferencias.EmpresaSeleccionada

        ' Only a Si result deletes. Any other dialog result leaves the user untouched.
        If DirectCast(Me._frmActualPantalla, IPantallaStandard).ResultadoDePantalla = enResultadoDePantalla.Si Then

            ' The id is copied before the deletion so the change log can still name the removed
            ' user.
            usuario = DirectCast(Me._frmActualPantalla.Tag, UsuarioEntity) : idUsuario = usuario.Idusuario

            ' Reload, the notifications and the change log run only if EliminarUsuario did not
            ' throw. On an exception nothing after it runs and the inner error text is shown. The
            ' log text is the marker for text 74000 plus the trimmed name. Example: a name of "
            ' Admin  " gives "##**74000**## [Admin].". The second argument of EliminarUsuario is
            ' True when the company parameter ParametroLogsMantenerLogParaItemEliminados is off.
            Try

                'Eliminar usuario
                SoporteUsuarios.EliminarUsuario(usuario, Not empresaSeleccionadaInfo.ParametroLogsMantenerLogParaItemEliminados)

                'Actualizar el grid
                Me.ActualizarDataDelGridUsuarios(False)

                'Enviar mensaje que se eliminó un usuario para que se actualice el menú
                Me._CDSEnviar(AlroVio.enCDS.cdsModUsuario, Nothing, False)

                'Enviar mensaje que se modificó algo en la empresa
                Me._CDSEnviar(AlroVio.enCDS.cdsActAL_ActArea, Nothing, False)

                'Agregar el log que el usuario fué inactivado
                SoporteChangeLog.AgregarChangeLog(empresaSeleccionadaInfo.Empresa.Idempresa, SistemaPreferencias.UsuarioConectado.Usuario.Idusuario, idUsuario, GTAccesoCapaDatosSoporte.enDBChangeLogArea.Usuario, enDBChangeLogAccionTipo.BajaLogica, "##**n**##".Replace("n", (74000).ToString) & " [" & usuario.NombreUsuario.Trim & "].", Nothing)

                'Enviar mensaje que se hizo un log nuevo de la area de empresa
                Me._CDSEnviar(AlroVio.enCDS.cdsActTipo_ItemSeleccionado, enDBChangeLogArea.Usuario, True)

            Catch ex As Exception

                'Obtener el texto de error
                strMensajeDeErrorDelSistema = System.Environment.NewLine & System.Environment.NewLine & TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)

                'Mostrar mensaje en pantalla
                AyudaPantalla.MostrarMensajeModal(Me, TomarTexto(74203), TomarTextoConArgs(75604, strMensajeDeErrorDelSistema), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, "", "", "")

            End Try

        End If

    End Sub

#End Region

#End Region

#Region " Buscar "

    ''' <summary>
    ''' The flag and criteria are cleared before the reload, because the reload picks the query from
    ''' EsEnModoBuscar.
    ''' </summary>
    Protected Overrides Sub CancelarModoBuscar()

        'Llevar la base de la pantalla a No estoy en modo Buscar
        Me.EsEnModoBuscar = False

        'Llevar el criterio de búsqueda a Nothing y así mar que no existe búsqueda
        Me._dicCriterioBusqueda = Nothing

        'Dar datos a la grilla
        Me.ActualizarDataDelGridUsuarios(True)

    End Sub

#End Region

#Region " Grids "

    '_gridAfterRowActivate
    Private Sub _gridAfterRowActivate(ByVal sender As Object, ByVal e As System.EventArgs)

        'Actualizar las herramientas
        Me.ActualizarHabilitacionYTooltipsParaHerramientas()

    End Sub

    '_gridAlarmasKeyDown
    Private Sub _gridAlarmasKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        'Si no está abierto un formulario
        If Not Me.PlugInPantallaAbierta Then

            'Si no hay modifiers
            If e.Modifiers = Keys.None Then

                ' Only unmodified keys count, so Shift+Delete and Ctrl+Enter do nothing. Delete
                ' goes through the same checks as the toolbar button.
                Select Case e.KeyCode

                    Case Keys.Enter

                        'Editar/Visualizar
                        If Me.PermiteEditar Then
                            Me.ManejarUsuariosEditar()
                        ElseIf Me.PermiteVisualizar Then
                            Me.ManejarUsuariosVisualizar()
                        End If

                    Case Keys.Delete

                        'Eliminar
                        If Me.PermiteEliminar Then Me.ManejarUsuariosEliminar()

                End Select

            End If

        End If

    End Sub

    '_gridDoubleClickRow
    Private Sub _gridDoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs)

        'Si no está abierto un formulario
        If Not Me.PlugInPantallaAbierta Then

            'Editar/Visualizar
            If Me.PermiteEditar Then
                Me.ManejarUsuariosEditar()
            ElseIf Me.PermiteVisualizar Then
                Me.ManejarUsuariosVisualizar()
            End If

        End If

    End Sub

#Region " Configurar Columnas Grids "

#Region " Usuarios "

    ''' <summary>
    ''' Datasource column keys and grid column keys must match for the layout settings to bind.
    ''' VisiblePosition runs from 0 to 7 in the same order as the value array in
    ''' ActualizarDataDelGridUsuarios.
    ''' </summary>
    Private Sub InicializarGridColumnasUsuarios()

        Dim gridBand As UltraWinGrid.UltraGridBand = Me._grdUsuarios.DisplayLayout.Bands(0)
        Dim gridColumn As UltraWinGrid.UltraGridColumn = Nothing
        Dim ultraDatasource As UltraWinDataSource.UltraDataSource = Nothing

        'Prevenir doble click de columnas
        Me.IsLoading = True

        'Resetear los objetos del selector de columnas
        Me._selectorColumnaUsuarios.Clear()
        ' Replaces the selector created in InicializarGrids so only the columns added below are
        ' registered.
        Me._selectorColumnaUsuarios = New SelectorColumna(Me._grdUsuarios)

        'Crear ultraDatasource para el grid
        ultraDatasource = New UltraWinDataSource.UltraDataSource()
        Me._grdUsuarios.DataSource = ultraDatasource

        Me._grdUsuarios.BeginInit()
        ultraDatasource.BeginInit()

        'Agregar columnas
        ultraDatasource.Band.Columns.Add(Me.COL_Iniciales, GetType(System.String))
        ultraDatasource.Band.Columns.Add(Me.COL_NombreCompleto, GetType(System.String))
        ultraDatasource.Band.Columns.Add(Me.COL_Email, GetType(System.String))
        ultraDatasource.Band.Columns.Add(Me.COL_Idioma, GetType(System.String))
        ultraDatasource.Band.Columns.Add(Me.COL_GruposDeUsuarios, GetType(System.String))
        ultraDatasource.Band.Columns.Add(Me.COL_Empresas, GetType(System.String))
        ultraDatasource.Band.Columns.Add(Me.COL_Notas, GetType(System.String))
        ultraDatasource.Band.Columns.Add(Me.COL_EsBorrado, GetType(System.String))

        'Columna Iniciales
        gridColumn = New UltraWinGrid.UltraGridColumn(Me.COL_Iniciales)
        gridColumn.Header.VisiblePosition = 0
        gridColumn.Width = 60
        ' Min, max and LockedWidth together keep the initials column at exactly 60 and stop
        ' resizing.
        gridColumn.MinWidth = 60
        gridColumn.MaxWidth = 60
        gridColumn.LockedWidth = True
        gridColumn.Header.Appearance.ImageHAlign = Infragistics.Win.HAlign.Left
        gridBand.Columns.AddRange(New UltraWinGrid.UltraGridColumn() {gridColumn})

        'Agregar la columna al selector de columnas
        Me._selectorColumnaUsuarios.AddGridColumnToSelector(gridColumn.Key, String.Empty)

        'La columna iniciales va a ser la columna que se usará para la ScrollTipField
        Me._grdUsuarios.DisplayLayout.Bands(0).ScrollTipField = gridColumn.Key

        'Columna Nombre Completo
        gridColumn = New UltraWinGrid.UltraGridColumn(Me.COL_NombreCompleto)
        gridColumn.Header.VisiblePosition = 1
        gridColumn.Width = 100
        gridColumn.MinWidth = 20
        gridBand.Columns.AddRange(New UltraWinGrid.UltraGridColumn() {gridColumn})

        'Agregar la columna al selector de columnas
        Me._selectorColumnaUsuarios.AddGridColumnToSelector(gridColumn.Key, String.Empty)

        'Columna EMail
        gridColumn = New UltraWinGrid.UltraGridColumn(Me.COL_Email)
        gridColumn.Header.VisiblePosition = 2
        gridColumn.Width = 70
        gridColumn.MinWidth = 20
        gridColumn.Hidden = True
        gridBand.Columns.AddRange(New UltraWinGrid.UltraGridColumn() {gridColumn})

        'Agregar la columna al selector de columnas
        Me._selectorColumnaUsuarios.AddGridColumnToSelector(gridColumn.Key, String.Empty)

        'Columna Idioma
        gridColumn = New UltraWinGrid.UltraGridColumn(Me.COL_Idioma)
        gridColumn.Header.VisiblePosition = 3
        gridColumn.Width = 100
        gridColumn.MinWidth = 20
        gridBand.Columns.AddRange(New UltraWinGrid.UltraGridColumn() {gridColumn})

        'Agregar la columna al selector de columnas
        Me._selectorColumnaUsuarios.AddGridColumnToSelector(gridColumn.Key, String.Empty)

        'Columna Grupos de Usuarios
        gridColumn = New UltraWinGrid.UltraGridColumn(Me.COL_GruposDeUsuarios)
        gridColumn.Header.VisiblePosition = 4
        gridColumn.Width = 100
        gridColumn.MinWidth = 20
        gridBand.Columns.AddRange(New UltraWinGrid.UltraGridColumn() {gridColumn})

        'Agregar la columna al selector de columnas
        Me._selectorColumnaUsuarios.AddGridColumnToSelector(gridColumn.Key, String.Empty)

        'Columna EmpresasQuePertenece
        gridColumn = New UltraWinGrid.UltraGridColumn(Me.COL_Empresas)
        gridColumn.Header.VisiblePosition = 5
        gridColumn.Width = 100
        gridColumn.MinWidth = 20
        gridBand.Columns.AddRange(New UltraWinGrid.UltraGridColumn() {gridColumn})

        'Agregar la columna al selector de columnas
        Me._selectorColumnaUsuarios.AddGridColumnToSelector(gridColumn.Key, String.Empty)

        'Columna Notas
        gridColumn = New UltraWinGrid.UltraGridColumn(Me.COL_Notas)
        gridColumn.Header.VisiblePosition = 6
        gridColumn.Width = 100
        gridColumn.MinWidth = 20
        gridColumn.Hidden = True 'Columna oculta por defecto
        gridBand.Columns.AddRange(New UltraWinGrid.UltraGridColumn() {gridColumn})

        'Agregar la columna al selector de columnas
        Me._selectorColumnaUsuarios.AddGridColumnToSelector(gridColumn.Key, String.Empty)

        'Columna EsBorrado
        gridColumn = New UltraWinGrid.UltraGridColumn(Me.COL_EsBorrado)
        gridColumn.Header.VisiblePosition = 7
        gridColumn.Width = 70
        gridColumn.MinWidth = 20
        gridColumn.Hidden = True 'Columna oculta por defecto
        ' EsBorrado is not added to the selector. Its Hidden flag is set only by the show-deleted
        ' toggle.
        gridBand.Columns.AddRange(New UltraWinGrid.UltraGridColumn() {gridColumn})

        ultraDatasource.EndInit()
        Me._grdUsuarios.EndInit()

        'Prevenir doble click de columnas
        Me.IsLoading = False

    End Sub

#End Region

#End Region

#Region " Generar Datos para Grids "

    ''' <summary>
    ''' Clears and refills the grid from SoporteUsuarios. bEvitarReseleccionarActivo keeps the
    ''' current active user; iActivoItemID, when 0 or more, names the user to activate and takes
    ''' priority. IsLoading stays True for the whole rebuild, so the tool-state method exits early
    ''' (see its first check) through all the row activations. The tools are refreshed once at the
    ''' end.
    ''' </summary>
    Private Sub ActualizarDataDelGridUsuarios(ByVal bEvitarReseleccionarActivo As Boolean, Optional ByVal iActivoItemID As Integer = -1)

        ' Eight slots, indexes 0 to 7, in the same order as the datasource columns from Iniciales
        ' to EsBorrado. Rows.Add maps the values by position. The same array is overwritten for
        ' every user.
        Dim valoresParaLasColumnas(7) As Object
        Dim usuarioCol As UsuarioCollection = Nothing
        Dim usuario As UsuarioEntity = Nothing
        Dim empresaSeleccionadaInfo As EmpresaSeleccionada = Nothing
        Dim empresaActual As EmpresaEntity = Nothing
        Dim UsuarioConectado As UsuarioConectado = Nothing
        Dim usuarioActual As UsuarioEntity = Nothing
        Dim rowBusquedaUsuarioActivo As UltraWinGrid.UltraGridRow = Nothing
        Dim rowUsuarioAgregado As UltraWinGrid.UltraGridRow = Nothing
        Dim ultraColumn As UltraWinGrid.UltraGridColumn = Nothing
        Dim ultraSortIndicator As UltraWinGrid.SortIndicator

        'Control que se está en loading
        Me.IsLoading = True

        'Tomar el ID del activo
        If bEvitarReseleccionarActivo AndAlso (Not Me._grdUsuarios.ActiveRow Is Nothing And iActivoItemID < 0) Then
            ' A negative iActivoItemID means the caller gave no row to activate. Example: the user
            ' with Idusuario 12 is active and the call is (True). After the reload, 12 is
            ' activated again if it is still listed; otherwise the first row is activated.
            iActivoItemID = DirectCast(Me._grdUsuarios.ActiveRow.Tag, UsuarioEntity).Idusuario
        End If

        'Tomar las infos de empresa
        empresaSeleccionadaInfo = SistemaPreferencias.EmpresaSeleccionada
        empresaActual = SistemaPreferencias.EmpresaSeleccionada.Empresa

        'Tomar el UsuarioConectado : con él se obtienen las direcciones de todos los grupos de usuarios
        UsuarioConectado = SistemaPreferencias.UsuarioConectado
        usuarioActual = SistemaPreferencias.UsuarioConectado.Usuario

        'Chequear si tengo el modo de buscar activo
        If Me.EsEnModoBuscar Then
            'Obtener data de usuarios (obteniendo usuarios con tag de borrados
            usuarioCol = SoporteUsuarios.ObtenerUsuarios(Me._dicCriterioBusqueda, Me._bMostrarEliminadosChecked)
        Else
            'Obtener data de usuarios (obteniendo usuarios con tag de borrados
            usuarioCol = SoporteUsuarios.ObtenerUsuarios(Me._bMostrarEliminadosChecked)
        End If

        'Inicializar control
        Me._grdUsuarios.BeginUpdate()

        'Limpiar grid
        DirectCast(Me._grdUsuarios.DataSource, UltraWinDataSource.UltraDataSource).Rows.Clear()

        'Escribir data en el grid
        For Each usuario In usuarioCol

            '-----------Primera columna, fila actual-----------
            If usuario.InicialesUsuario.Trim.Length = 0 Then
                'In case user has no inciciales entered, use a "-" instead
                valoresParaLasColumnas(0) = "-"
            Else
                ' Initials and name are stored untrimmed. Only a value that is empty after Trim is
                ' replaced with "-".
                valoresParaLasColumnas(0) = DirectCast(usuario.InicialesUsuario, Object)
            End If

            '-----------Segunda columna, fila actual-----------
            If usuario.NombreUsuario.Trim.Length = 0 Then
                'In case user has no name entered, use a "-" instead
                valoresParaLasColumnas(1) = "-"
            Else
                valoresParaLasColumnas(1) = DirectCast(usuario.NombreUsuario, Object)
            End If

            '-----------Tercera columna, fila actual-----------
            If usuario.TestCurrentFieldValueForNull(UsuarioFieldIndex.EmailUsuario) OrElse usuario.EmailUsuario.Trim.Length = 0 Then
                'In case user has no email entered, use a "-" instead
                valoresParaLasColumnas(2) = "-"
            Else
                ' Reached only when the field is not null and not blank. OrElse checks for null
                ' first, so Trim never runs on a null email.
                valoresParaLasColumnas(2) = DirectCast(usuario.EmailUsuario, Object)
            End If

            '-----------Cuarta columna, fila actual-----------
            valoresParaLasColumnas(3) = SoporteDeIdiomas.TomarIdiomasNativeParaKey(usuario.IdiomaUsuario)

            '-----------Quinta columna, fila actual-----------
            valoresParaLasColumnas(4) = SoporteUsuarios.ObtenerUsuarioGruposUsuarioAsString(usuario.Idusuario, False)

            '-----------Sexta columna, fila actual-----------
            valoresParaLasColumnas(5) = SoporteUsuarios.ObtenerEmpresasUsuarioAsString(usuario.Idusuario)

            '-----------Séptima columna, fila actual-----------
            If usuario.TestCurrentFieldValueForNull(UsuarioFieldIndex.NotasUsuario) OrElse usuario.NotasUsuario.Length = 0 Then
                'In case user has no Notas, use a "-" instead
                valoresParaLasColumnas(6) = "-"
            Else
                ' Notes are checked with Length and no Trim, so notes that are only spaces are
                ' shown as they are and do not become "-".
                valoresParaLasColumnas(6) = DirectCast(usuario.NotasUsuario, Object)
            End If

            '-----------Octava columna, fila actual-----------
            valoresParaLasColumnas(7) = AyudaGeneral.ObtenerBooleanComoString(usuario.EsBorradoUsuario)

            'Agregar el row con los valores para las columnas
            DirectCast(Me._grdUsuarios.DataSource, UltraWinDataSource.UltraDataSource).Rows.Add(valoresParaLasColumnas)

            'Tomar una referencia del rowUsuarioAgregado
            rowUsuarioAgregado = Me._grdUsuarios.Rows(Me._grdUsuarios.Rows.Count - 1)

            'Agregar el Tag del grid = a la referencia del objeto de datasource bindeado
            rowUsuarioAgregado.Tag = usuario

            'Chequear si estoy actualizando el row activo y si tengo que hacerlo activo
            If usuario.Idusuario = iActivoItemID Then
                'Guardar referencia al active row
                rowBusquedaUsuarioActivo = rowUsuarioAgregado
            End If

        Next

        'Finalizar la carga del grid 
        Me._grdUsuarios.EndUpdate()

        'Ordenando la referencia de la última columna
        If Me._grdUsuarios.DisplayLayout.Bands(0).SortedColumns.Count > 0 Then
            'Tomo Referencia
            ultraColumn = Me._grdUsuarios.DisplayLayout.Bands(0).SortedColumns(0)
            ' Keep the current direction so it can be put back after the reset to None.
            ultraSortIndicator = Me._grdUsuarios.DisplayLayout.Bands(0).SortedColumns(0).SortIndicator

            'Fuerzo el añadido de la última columna ordenada ingresada
            ultraColumn.SortIndicator = UltraWinGrid.SortIndicator.None
            ultraColumn.SortIndicator = ultraSortIndicator
        End If

        'Si hay un row activo encontrado, activarlo
        If rowBusquedaUsuarioActivo IsNot Nothing Then
            'Set existing row as active
            Me._grdUsuarios.ActiveRow = rowBusquedaUsuarioActivo
        ElseIf Me._grdUsuarios.Rows.Count > 0 Then
            'Activar el primer row
            Me._grdUsuarios.ActiveRow = Me._grdUsuarios.Rows(0)
        End If

        'Habilitar el llamado a las al actualizador de estado y tooltips de herramientas
        Me.IsLoading = False

        'Definir el estado de Herramientas
        Me.ActualizarHabilitacionYTooltipsParaHerramientas()

        'Refrescar visual
        Me.Invalidate()

    End Sub

#End Region

#End Region

    ''' <summary>
    ''' Returns False when info entry 5 is missing or empty. Otherwise entry 5 is decrypted to a
    ''' date, entry 4 is encrypted again with SistemaPreferencias.FX and that date, and the result
    ''' must equal entry 5 exactly.
    ''' </summary>
    Private Function EsLicenciaValida() As Boolean

        Dim correctoSerial As Boolean = True
        Dim fuSerial As String = String.Empty
        Dim newKey As String = String.Empty
        Dim strKey As String = String.Empty
        Dim claveCalculada As String = String.Empty
        Dim fechaClave As Date

        strKey = ObtenerValorInfoSistema(5)
        newKey = ObtenerValorInfoSistema(4)
        If strKey.Length > 0 Then

            ' An empty entry 4 also makes the license invalid.
            If strKey.Length = 0 Or newKey.Length = 0 Then
                correctoSerial = False
            Else
                'Tomar datos de seguridad
                fuSerial = SistemaPreferencias.FX

                'Desencriptar código
                RalvoNia.Lccre.DcrCV(strKey, fechaClave)

                'Encriptar el nuevo Serial con el strKey y compararlo con el encriptado del nuevo
                RalvoNia.Lccre.EcrCV(newKey, fuSerial, fechaClave, claveCalculada)

                If Not claveCalculada = strKey Then
                    correctoSerial = False
                Else
                    correctoSerial = True
                End If
            End If

        Else
            correctoSerial = False
        End If

        'Return
        Return correctoSerial

    End Function

    ''' <summary>
    ''' Returns the value only when exactly one row matches. No row or a duplicate id gives an empty
    ''' string, which EsLicenciaValida treats as invalid.
    ''' </summary>
    Private Function ObtenerValorInfoSistema(ByVal idInfoSistema As Integer) As String

        Dim filter As IPredicateExpression = Nothing
        Dim systemInfoColl As InfoSistemaCollection = Nothing

        filter = Nothing : filter = New PredicateExpression

        filter.Add(New FieldCompareValuePredicate(InfoSistemaFields.IdinfoSistema, ComparisonOperator.Equal, idInfoSistema))

        systemInfoColl = New InfoSistemaCollection
        systemInfoColl.GetMulti(filter)

        If systemInfoColl.Count = 1 Then
            Return systemInfoColl(0).ValorInfoSistema
        End If

        Return String.Empty

    End Function

End Class
