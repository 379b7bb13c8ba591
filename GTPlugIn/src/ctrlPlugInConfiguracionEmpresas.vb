' Shows the companies visible to the connected user in an Infragistics grid and drives the add,
' edit, delete, view, change-log, export and import tools over them. Messages registered through
' AgregarCDS trigger the setup. A user-connected message builds the columns (fixed ones plus one
' per user-defined company field), loads the rows and applies texts; later messages reload data or
' texts. Each grid row carries its EmpresaEntity in Tag, and the edit, delete, view, log and
' export handlers read the active row's company from there. A tool opens one child form held in
' _frmActualPantalla and records the action in _actualPantallaAccion, which _FormClosed uses to
' apply the result and refresh the grid.
Imports MitaVo.SoporteDeIdiomas
Imports TelsaTra.DALNENIAAyudaError

Imports CysaTo
Imports CysaTo.EntityClasses
Imports CysaTo.HelperClasses
Imports CysaTo.CollectionClasses
Imports GTAccesoCapaDatosSoporte
Imports GTAccesoCapaDatosSoporte.SoporteChangeLog
Imports GTAccesoCapaDatosSoporte.SoporteUsuarios
Imports GTAccesoCapaDatosSoporte.SoporteEmpresas
Imports GTAccesoCapaDatosSoporte.SoporteCamposDeUsuarios
Imports AlroVio
Imports DorraVik
Imports DorraVik.GridSkinBase
Imports MimeNix
Imports ElviLin
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports RalvoNia
Imports RalvoNia.AyudaGeneral
Imports RalvoNia.Ficheros
Imports RalvoNia.CalendarioInfo
Imports SD.LLBLGen.Pro.ORMSupportClasses

Public Class ctrlPlugInConfiguracionEmpresas
    Inherits ctrlPlugInBase

#Region " Herramientas KEYS "

    ''' <summary>
    ''' Tool keys. Each is registered in _lsToolbarElementKey by InicializarHerramientas, given its
    ''' enabled state and tooltip in ActualizarHabilitacionYTooltipsParaHerramientas, and matched in
    ''' HerramientaActivada, so a renamed key must match in all three places.
    ''' </summary>
    Private Const HER_EmpresasAgregar As String = "btnEmpresasAgregar"
    Private Const HER_EmpresasEditar As String = "btnEmpresasEditar"
    Private Const HER_EmpresasEliminar As String = "btnEmpresasEliminar"
    Private Const HER_EmpresasVisualizar As String = "btnEmpresasVisualizar"
    Private Const HER_EmpresasVisualizarLogs As String = "btnEmpresasVisualizarLogs"
    Private Const HER_EmpresaImportar As String = "btnEmpresaImportar"
    Private Const HER_EmpresaExportar As String = "btnEmpresaExportar"

#End Region

#Region " Definiciones: Propiedades y Atributos "

    Private _grdEmpresas As UltraGrid = Nothing
    ''' <summary>
    ''' Column chooser bound to _grdEmpresas. InicializarGridColumnasEmpresas clears and replaces it
    ''' each time the columns are rebuilt, and LlevarTexto sets its captions by column key.
    ''' </summary>
    Private _selectorColumnaEmpresas As SelectorColumna = Nothing

    ''' <summary>
    ''' Column keys are shared by the UltraDataSource columns, the grid columns and the column
    ''' selector. User-defined field columns use COL_CampoDeUsuario followed by the field's sequence
    ''' number, for example colCampoDeUsuario2 for sequence 2.
    ''' </summary>
    Private Const COL_Nombre As String = "colNombre"
    Private Const COL_NIF As String = "colNIF"
    Private Const COL_EsActivo As String = "colEsActivo"
    Private Const COL_SimboloMoneda As String = "colSimboloMoneda"
    Private Const COL_FechaInicialPeriodo As String = "colFechaInicialPeriodo"
    Private Const COL_Parametrizacion As String = "colParametrizacion"
    Private Const COL_Administradores As String = "colAdministradores"
    Private Const COL_GrupoDeEmpresas As String = "colGrupoDeEmpresas"
    Private Const COL_PeriodosHistoricos As String = "colPeriodosHistoricos"
    Private Const COL_PeriodosEnEstudio As String = "colPeriodosEnEstudio"
    Private Const COL_CampoDeUsuario As String = "colCampoDeUsuario"
    Private Const COL_Notas As String = "colNotas"

    Private _fondoDeControl As BackgroundSkinPlugIn = Nothing
    ''' <summary>
    ''' Result of GTValidarAplicacion, refreshed on user connection, new-day and alarm messages.
    ''' While it is False, the Add tool shows a warning box instead of the company form.
    ''' </summary>
    Private _bCreacionTablaAlarmas As Boolean = False

    ''' <summary>
    ''' Row whose cells were last painted white by _gridBeforeRowActivate, so the next activation
    ''' can paint them back to black. It is Nothing when activation had no row.
    ''' </summary>
    Private _rowUltimoActivo As UltraGridRow = Nothing

    ''' <summary>
    ''' The single child form currently open from this control. _FormClosed reads its result,
    ''' disposes it and sets this back to Nothing.
    ''' </summary>
    Private _frmActualPantalla As Form = Nothing
    ''' <summary>
    ''' Number of user-defined company fields, set when the columns are built. While it is -1, the
    ''' colouring loops in _gridBeforeRowActivate run from 1 to -1 and so do nothing.
    ''' </summary>
    Private _iNroCamposUsuarios As Integer = -1

    ''' <summary>
    ''' Action of the form in _frmActualPantalla. _FormClosed picks its follow-up by this value;
    ''' Nada, Buscar, Visualizar, VisualizarLogs and Exportar get none.
    ''' </summary>
    Private _actualPantallaAccion As enActualPantallaAccion = enActualPantallaAccion.Nada
    Private Enum enActualPantallaAccion
        Nada
        Agregar
        Editar
        Visualizar
        Eliminar
        Buscar
        VisualizarLogs
        Exportar
        Importar
    End Enum

#End Region

#Region " Inicializaciones "

    ''' <summary>
    ''' Builds the control in a fixed order: tools, background, header images, message handlers, the
    ''' grid and its event handlers. The grid has no columns yet; they are created when the
    ''' user-connected message arrives. EsInicializar is set last, and _gridBeforeRowActivate
    ''' colours rows only once it is True.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.Dock = DockStyle.Fill
        InicializarHerramientas()
        InicializarFondoDeControl()
        InicializarTitulos()
        InicializarCDS()
        InicializarGrids()
        InicializarControles()
        InicializarEventosDeControles()
        Me.EsInicializar = True
    End Sub
    ''' <summary>
    ''' Registers the seven tool keys in the base class list _lsToolbarElementKey.
    ''' </summary>
    Private Sub InicializarHerramientas()
        _lsToolbarElementKey.Add(HER_EmpresasAgregar)
        _lsToolbarElementKey.Add(HER_EmpresasEditar)
        _lsToolbarElementKey.Add(HER_EmpresasEliminar)
        _lsToolbarElementKey.Add(HER_EmpresasVisualizar)
        _lsToolbarElementKey.Add(HER_EmpresasVisualizarLogs)
        _lsToolbarElementKey.Add(HER_EmpresaImportar)
        _lsToolbarElementKey.Add(HER_EmpresaExportar)
    End Sub
    Private Sub InicializarFondoDeControl()
        _fondoDeControl = New BackgroundSkinPlugIn
        _fondoDeControl.BackgroundDefineBox(True, Me.Size, 0, -1, 0, -1)
        ControlBackgroundPaint = _fondoDeControl
    End Sub
    Private Sub InicializarTitulos()
        Me.HeaderImageLarge = My.Resources.Empresa_48x48
        Me.HeaderImageSmall = My.Resources.Empresa_16x16
    End Sub
    Private Sub InicializarCDS()

        ' Each AgregarCDS call ties one message to a handler. The handler receives the message
        ' data as Object and casts it itself, as _CDS_ActPlugInPantallaAbierta does with a
        ' Boolean.
        AgregarCDS(AlroVio.enCDS.ActIdioma, AddressOf _CDS_ActIdioma)
        AgregarCDS(AlroVio.enCDS.ActUsuarioLogeo, AddressOf _CDS_ActUsuarioConectado)
        AgregarCDS(AlroVio.enCDS.ActPlugInPantallaAbierta, AddressOf _CDS_ActPlugInPantallaAbierta)
        AgregarCDS(AlroVio.enCDS.ModCampoDeUsusarioEmpresa, AddressOf _CDS_ModCampoDeUsusarioEmpresa)
        AgregarCDS(AlroVio.enCDS.LlevarGrids, AddressOf _CDS_LlevarGrids)
        ' User, period and currency-presentation changes share one handler, which reloads the rows
        ' while keeping the active company selected.
        AgregarCDS(AlroVio.enCDS.ModUsuario, AddressOf _CDS_ModUsuario_ModPeriodos_ModPresentacionMoneda)

        AgregarCDS(AlroVio.enCDS.ModPeriodos, AddressOf _CDS_ModUsuario_ModPeriodos_ModPresentacionMoneda)
        AgregarCDS(AlroVio.enCDS.ModPresentacionMoneda, AddressOf _CDS_ModUsuario_ModPeriodos_ModPresentacionMoneda)
        AgregarCDS(AlroVio.enCDS.ModUsuarioActPresentacionVisual, AddressOf _CDS_ModUsuarioActPresentacionVisual)
        ' New-day and alarm-activation messages share the handler that re-runs
        ' GTValidarAplicacion.
        AgregarCDS(AlroVio.enCDS.ActAL_ActDiaNuevo, AddressOf _CDS_ActAL_ActDiaNuevo)
        AgregarCDS(AlroVio.enCDS.ActAL_ActivarLlevarAlarmas, AddressOf _CDS_ActAL_ActDiaNuevo)

    End Sub
    Private Sub InicializarGrids()

        ' Creates the grid inside this control's Controls collection, given this control's size.
        ' All later code reaches it through _grdEmpresas.
        _grdEmpresas = GridSkinPlugIn.GridSkinNormal(Me.Controls, Me.Size, "grdEmpresas", 0, 53, 0)
        With _grdEmpresas.DisplayLayout.Bands(0)
            ' Clears the active-row fore colour of band 0. The active row's text colour is instead
            ' set cell by cell in _gridBeforeRowActivate.
            .Override.ActiveRowAppearance.ForeColor = Nothing
        End With
        ' First selector. InicializarGridColumnasEmpresas replaces it once the columns exist.
        _selectorColumnaEmpresas = New SelectorColumna(_grdEmpresas)

    End Sub
    Private Sub InicializarControles()
    End Sub
    Private Sub InicializarEventosDeControles()
        ' Row activation recolours cells before the change and refreshes the tools after it.
        ' Enter, Delete and double-click open the edit, view or delete flows.
        AddHandler _grdEmpresas.BeforeRowActivate, AddressOf _gridBeforeRowActivate
        AddHandler _grdEmpresas.AfterRowActivate, AddressOf _gridAfterRowActivate
        AddHandler _grdEmpresas.KeyDown, AddressOf _gridAlarmasKeyDown
        AddHandler _grdEmpresas.DoubleClickRow, AddressOf _gridDoubleClickRow
    End Sub

#End Region


#Region " Configuracion inicial "

    ''' <summary>
    ''' Applies localized texts: the header name, the captions and tooltips of the fixed columns,
    ''' the language-dependent cell texts and the column selector captions. It indexes columns by
    ''' key, so it must run after InicializarGridColumnasEmpresas. User field columns are left alone
    ''' because their captions come from the field names.
    ''' </summary>
    Private Sub LlevarTexto()
        Dim row As UltraGridRow = Nothing
        Dim empresa As EmpresaEntity = Nothing

        HeaderName = TomarTexto(4209)
        With _grdEmpresas
            .DisplayLayout.Bands(0).Columns(COL_Nombre).Header.Caption = TomarTexto(12015)
            .DisplayLayout.Bands(0).Columns(COL_Nombre).Header.ToolTipText = TomarTexto(15007)

            .DisplayLayout.Bands(0).Columns(COL_NIF).Header.Caption = TomarTexto(10016)
            .DisplayLayout.Bands(0).Columns(COL_NIF).Header.ToolTipText = TomarTexto(33404)

            .DisplayLayout.Bands(0).Columns(COL_SimboloMoneda).Header.Caption = TomarTexto(32421)
            .DisplayLayout.Bands(0).Columns(COL_SimboloMoneda).Header.ToolTipText = TomarTexto(33405)

            .DisplayLayout.Bands(0).Columns(COL_FechaInicialPeriodo).Header.Caption = TomarTexto(12044)
            .DisplayLayout.Bands(0).Columns(COL_FechaInicialPeriodo).Header.ToolTipText = TomarTexto(33407)

            .DisplayLayout.Bands(0).Columns(COL_Parametrizacion).Header.Caption = TomarTexto(32406)
            .DisplayLayout.Bands(0).Columns(COL_Parametrizacion).Header.ToolTipText = TomarTexto(33412)

            .DisplayLayout.Bands(0).Columns(COL_PeriodosHistoricos).Header.Caption = TomarTexto(32404)
            .DisplayLayout.Bands(0).Columns(COL_PeriodosHistoricos).Header.ToolTipText = TomarTexto(33410)

            .DisplayLayout.Bands(0).Columns(COL_PeriodosEnEstudio).Header.Caption = TomarTexto(32405)
            .DisplayLayout.Bands(0).Columns(COL_PeriodosEnEstudio).Header.ToolTipText = TomarTexto(33411)

            .DisplayLayout.Bands(0).Columns(COL_Administradores).Header.Caption = TomarTexto(32422)
            .DisplayLayout.Bands(0).Columns(COL_Administradores).Header.ToolTipText = TomarTexto(33402)

            .DisplayLayout.Bands(0).Columns(COL_GrupoDeEmpresas).Header.Caption = TomarTexto(12031)
            .DisplayLayout.Bands(0).Columns(COL_GrupoDeEmpresas).Header.ToolTipText = TomarTexto(33403)

            .DisplayLayout.Bands(0).Columns(COL_EsActivo).Header.Caption = TomarTexto(12047)
            .DisplayLayout.Bands(0).Columns(COL_EsActivo).Header.ToolTipText = TomarTexto(33400)

            .DisplayLayout.Bands(0).Columns(COL_Notas).Header.Caption = TomarTexto(12014)
            .DisplayLayout.Bands(0).Columns(COL_Notas).Header.ToolTipText = TomarTexto(33401)

            ' The active flag and the period start date are stored as text. Each row is therefore
            ' rewritten from the EmpresaEntity in its Tag when the language changes; a row whose
            ' Tag is not an EmpresaEntity would throw here.
            For Each row In _grdEmpresas.Rows

                empresa = CType(row.Tag, EmpresaEntity)
                row.Cells(COL_EsActivo).Value = ObtenerBooleanComoString(empresa.EsActivoEmpresa)

                ' The day is padded to two digits and followed by the long month name. A start
                ' date of 5 March gives 05 followed by the month text for 3;
                ' ActualizarDataDelGridEmpresas builds the same text.
                row.Cells(COL_FechaInicialPeriodo).Value = Format(empresa.FechaPeriodoInicialEmpresa.Day, "#00") + " " + _
                ObtenerMesDelAnoLargo(empresa.FechaPeriodoInicialEmpresa.Month)

            Next


        End With

        ' Selector captions use the same text ids as the column captions above, so both show the
        ' same wording.
        _selectorColumnaEmpresas.LlevatTexto(COL_Nombre, TomarTexto(12015))
        _selectorColumnaEmpresas.LlevatTexto(COL_NIF, TomarTexto(10016))
        _selectorColumnaEmpresas.LlevatTexto(COL_SimboloMoneda, TomarTexto(32421))

        _selectorColumnaEmpresas.LlevatTexto(COL_FechaInicialPeriodo, TomarTexto(12044))
        _selectorColumnaEmpresas.LlevatTexto(COL_Parametrizacion, TomarTexto(32406))
        _selectorColumnaEmpresas.LlevatTexto(COL_Administradores, TomarTexto(32422))
        _selectorColumnaEmpresas.LlevatTexto(COL_GrupoDeEmpresas, TomarTexto(12031))
        _selectorColumnaEmpresas.LlevatTexto(COL_PeriodosHistoricos, TomarTexto(32404))
        _selectorColumnaEmpresas.LlevatTexto(COL_PeriodosEnEstudio, TomarTexto(32405))
        _selectorColumnaEmpresas.LlevatTexto(COL_EsActivo, TomarTexto(12047))
        _selectorColumnaEmpresas.LlevatTexto(COL_Notas, TomarTexto(12014))

    End Sub
    ''' <summary>
    ''' Re-applies the row height and repaints. It runs after a user connection, after a user-field
    ''' change and when the visual presentation message arrives.
    ''' </summary>
    Private Sub LlevarEstiloTexto()
        LlevarGridAltura(_grdEmpresas)
        Me.Invalidate()
    End Sub
#End Region

#Region " Manejadores de Eventos "

    ''' <summary>
    ''' Reloads the rows keeping the active company, then re-applies the texts on the new rows.
    ''' </summary>
    Private Sub _CDS_LlevarGrids(ByVal data As Object)
        ActualizarDataDelGridEmpresas(True)
        LlevarTexto()
    End Sub
    Private Sub _CDS_ActIdioma(ByVal data As Object)
        LlevarTexto()
    End Sub
    Private Sub _CDS_ActAL_ActDiaNuevo(ByVal data As Object)
        _bCreacionTablaAlarmas = GTValidarAplicacion()
    End Sub
    ''' <summary>
    ''' Full rebuild for a newly connected user, in this order: validation, columns, rows, texts,
    ''' then style. Columns must exist before the rows are loaded and before LlevarTexto indexes
    ''' them by key. The reload passes False, so the first row becomes active.
    ''' </summary>
    Private Sub _CDS_ActUsuarioConectado(ByVal data As Object)

        _bCreacionTablaAlarmas = GTValidarAplicacion()
        InicializarGridColumnasEmpresas()
        ActualizarDataDelGridEmpresas(False)
        LlevarTexto()
        LlevarEstiloTexto()
    End Sub
    Private Sub _CDS_ActPlugInPantallaAbierta(ByVal data As Object)
        ' The message data is the open-form flag as a Boolean. The tools are refreshed because
        ' each tool's enable condition requires that no form is open.
        MyBase.PlugInPantallaAbierta = CType(data, Boolean)
        ActualizarHabilitacionYTooltipsParaHerramientas()
    End Sub
    Private Sub _CDS_ModCampoDeUsusarioEmpresa(ByVal data As Object)
        Dim iIDEmpresa As Integer = -1

        ' The company id is read before the columns are rebuilt, because
        ' InicializarGridColumnasEmpresas binds a new data source and the active row is lost. The
        ' reload then reactivates that company, or the first row when there was none.
        If _grdEmpresas.ActiveRow IsNot Nothing Then
            iIDEmpresa = CType(_grdEmpresas.ActiveRow.Tag, EmpresaEntity).Idempresa
        End If
        InicializarGridColumnasEmpresas()
        ActualizarDataDelGridEmpresas(True, iIDEmpresa)

        LlevarTexto()
        LlevarEstiloTexto()

    End Sub
    ''' <summary>
    ''' Passing True with -1 makes the reload look up the current active row's company and keep it
    ''' selected.
    ''' </summary>
    Private Sub _CDS_ModUsuario_ModPeriodos_ModPresentacionMoneda(ByVal data As Object)
        ActualizarDataDelGridEmpresas(True, -1)
    End Sub
    Private Sub _CDS_ModUsuarioActPresentacionVisual(ByVal data As Object)
        LlevarEstiloTexto()
    End Sub

#End Region

#Region " Habilitar / Deshabilitar Herramientas "

    ''' <summary>
    ''' Sets the enabled state, description and shortcut tooltip for each of the seven tools. A tool
    ''' is enabled only when the user has its permission and no child form is open, and every tool
    ''' except Add also needs rows and an active row. When a permission is missing, the tool is
    ''' passed as not permitted, with empty texts.
    ''' </summary>
    Protected Overrides Sub ActualizarHabilitacionYTooltipsParaHerramientas()

        Dim bExistenRows As Boolean = False
        Dim bSeleccionoRow As Boolean = False
        Dim bPermisoEvento As Boolean = False
        Dim bPermiteExportar As Boolean = False
        Dim bPermiteImportar As Boolean = False
        Dim strMsjPermisoEvento As String = String.Empty
        Dim strMsjPermisoEvento_ShortCut As String = String.Empty
        Dim usuarioConectado As UsuarioConectado = Nothing

        ' Skipped while hidden or loading. ActualizarDataDelGridEmpresas clears IsLoading and then
        ' calls this itself, so the tools reflect the final rows.
        If Me.EsVisible = False Or IsLoading = True Then Exit Sub

        usuarioConectado = SistemaPreferencias.UsuarioConectado

        '------- Existen Rows?
        bExistenRows = _grdEmpresas.Rows.Count > 0

        '------- Algun Row activo o seleccionado?
        bSeleccionoRow = (Not (_grdEmpresas.ActiveRow Is Nothing))


        '------- AGREGAR
        If usuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.EmpresaModificarAgregarEliminar) Or _
            usuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.EmpresaUsuarioModificar) Then

            ' Add needs either company permission and is blocked only by an open form, so its
            ' shortcut hint is set only in that case.
            bPermisoEvento = True

            PermiteAgregar = (Not PlugInPantallaAbierta)
            strMsjPermisoEvento = TomarTexto(32200)

            ' Tootip
            strMsjPermisoEvento_ShortCut = String.Empty
            If PlugInPantallaAbierta Then strMsjPermisoEvento_ShortCut = TomarTexto(14000)

        Else
            bPermisoEvento = False
            PermiteAgregar = False
            strMsjPermisoEvento = String.Empty
            strMsjPermisoEvento_ShortCut = String.Empty
        End If
        ActualizarHabilitacionYTooltipsParaHerramientas(HER_EmpresasAgregar, bPermisoEvento, PermiteAgregar, _
                                                            strMsjPermisoEvento, strMsjPermisoEvento_ShortCut, Shortcut.F3)



        '------- EDITAR
        If usuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.EmpresaModificarAgregarEliminar) Then

            bPermisoEvento = True

            ' Example: with rows present, an active row and no open form, Editar is True. With no
            ' rows it is False and the hint for no rows is shown.
            PermiteEditar = ((Not PlugInPantallaAbierta) And _
                            bExistenRows And _
                            bSeleccionoRow)
            strMsjPermisoEvento = TomarTexto(32201)

            ' TOOLTIP SHORTCUT
            strMsjPermisoEvento_ShortCut = String.Empty
            ' Hint precedence is no rows first, then no active row, then an open form. The first
            ' failing condition chooses the text, and no hint is shown when all pass; the tools
            ' below use the same order.
            If Not bExistenRows Then
                strMsjPermisoEvento_ShortCut = TomarTexto(14001)
            ElseIf Not bSeleccionoRow Then
                strMsjPermisoEvento_ShortCut = TomarTexto(14002)
            ElseIf PlugInPantallaAbierta Then
                strMsjPermisoEvento_ShortCut = TomarTexto(14000)
            End If

        Else
            bPermisoEvento = False
            PermiteEditar = False
            strMsjPermisoEvento = String.Empty
            strMsjPermisoEvento_ShortCut = String.Empty
        End If
        ActualizarHabilitacionYTooltipsParaHerramientas(HER_EmpresasEditar, bPermisoEvento, PermiteEditar, _
                                                            strMsjPermisoEvento, strMsjPermisoEvento_ShortCut, Shortcut.F2)

        '------- Eliminar
        If usuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.EmpresaModificarAgregarEliminar) Then

            bPermisoEvento = True
            PermiteEliminar = ((Not PlugInPantallaAbierta) And _
                            bExistenRows And _
                            bSeleccionoRow)
            strMsjPermisoEvento = TomarTexto(32202)

            ' TOOLTIP SHORTCUT
            strMsjPermisoEvento_ShortCut = String.Empty
            If Not bExistenRows Then
                strMsjPermisoEvento_ShortCut = TomarTexto(14001)
            ElseIf Not bSeleccionoRow Then
                strMsjPermisoEvento_ShortCut = TomarTexto(14002)
            ElseIf PlugInPantallaAbierta Then
                strMsjPermisoEvento_ShortCut = TomarTexto(14000)
            End If

        Else
            bPermisoEvento = False
            PermiteEliminar = False
            strMsjPermisoEvento = String.Empty
            strMsjPermisoEvento_ShortCut = String.Empty
        End If
        ActualizarHabilitacionYTooltipsParaHerramientas(HER_EmpresasEliminar, bPermisoEvento, PermiteEliminar, _
                                                            strMsjPermisoEvento, strMsjPermisoEvento_ShortCut, Shortcut.F4)

        '------- VISUALIZAR
        If Not (usuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.EmpresaModificarAgregarEliminar)) Then
            ' Visualizar is offered only to users without the modify permission, so it and Editar
            ' are never both enabled and can share F2. Enter and double-click fall back to it when
            ' editing is not allowed.
            bPermisoEvento = True
            PermiteVisualizar = ((Not PlugInPantallaAbierta) And _
                            bExistenRows And _
                            bSeleccionoRow)
            strMsjPermisoEvento = TomarTexto(32203)

            ' TOOLTIP SHORTCUT
            strMsjPermisoEvento_ShortCut = String.Empty
            If Not bExistenRows Then
                strMsjPermisoEvento_ShortCut = TomarTexto(14001)
            ElseIf Not bSeleccionoRow Then
                strMsjPermisoEvento_ShortCut = TomarTexto(14002)
            ElseIf PlugInPantallaAbierta Then
                strMsjPermisoEvento_ShortCut = TomarTexto(14000)
            End If
        Else
            bPermisoEvento = False
            PermiteVisualizar = False
            strMsjPermisoEvento = String.Empty
            strMsjPermisoEvento_ShortCut = String.Empty
        End If
        ActualizarHabilitacionYTooltipsParaHerramientas(HER_EmpresasVisualizar, bPermisoEvento, PermiteVisualizar, _
                                                            strMsjPermisoEvento, strMsjPermisoEvento_ShortCut, Shortcut.F2)

        '------- VISUALIZAR LOGS
        If usuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.EmpresaLogsVisualizar) Then

            bPermisoEvento = True
            ' Logs have their own permission, independent of the modify permissions.
            PermiteVisualizarLogs = (Not PlugInPantallaAbierta) And bExistenRows And bSeleccionoRow
            strMsjPermisoEvento = TomarTexto(32204)

            ' TOOLTIP SHORTCUT
            strMsjPermisoEvento_ShortCut = String.Empty
            If Not bExistenRows Then
                strMsjPermisoEvento_ShortCut = TomarTexto(14001)
            ElseIf Not bSeleccionoRow Then
                strMsjPermisoEvento_ShortCut = TomarTexto(14002)
            ElseIf PlugInPantallaAbierta Then
                strMsjPermisoEvento_ShortCut = TomarTexto(14000)
            End If

        Else
            bPermisoEvento = False
            PermiteVisualizarLogs = False
            strMsjPermisoEvento = String.Empty
            strMsjPermisoEvento_ShortCut = String.Empty
        End If
        ActualizarHabilitacionYTooltipsParaHerramientas(HER_EmpresasVisualizarLogs, bPermisoEvento, PermiteVisualizarLogs, _
                                                            strMsjPermisoEvento, strMsjPermisoEvento_ShortCut, Shortcut.F7)

        '------- Exportar  
        If (usuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.EmpresaModificarAgregarEliminar) Or _
            usuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.EmpresaUsuarioModificar)) And _
            usuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.EmpresaExportar) Then

            ' Export needs one of the two modify permissions and the export permission as well.
            ' For example, a user with only the export permission gets the tool disabled with no
            ' texts.
            bPermisoEvento = True
            bPermiteExportar = ((Not PlugInPantallaAbierta) And _
                            bExistenRows And _
                            bSeleccionoRow)
            strMsjPermisoEvento = TomarTexto(46200)

            ' TOOLTIP SHORTCUT
            strMsjPermisoEvento_ShortCut = String.Empty
            If Not bExistenRows Then
                strMsjPermisoEvento_ShortCut = TomarTexto(14001)
            ElseIf Not bSeleccionoRow Then
                strMsjPermisoEvento_ShortCut = TomarTexto(14002)
            ElseIf PlugInPantallaAbierta Then
                strMsjPermisoEvento_ShortCut = TomarTexto(14000)
            End If

        Else
            bPermisoEvento = False
            bPermiteExportar = False
            strMsjPermisoEvento = String.Empty
            strMsjPermisoEvento_ShortCut = String.Empty
        End If
        ActualizarHabilitacionYTooltipsParaHerramientas(HER_EmpresaExportar, bPermisoEvento, bPermiteExportar, _
                                                            strMsjPermisoEvento, strMsjPermisoEvento_ShortCut, Shortcut.F11)

        '------- Importar  
        If (usuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.EmpresaModificarAgregarEliminar) Or _
            usuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.EmpresaUsuarioModificar)) And _
            usuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.EmpresaImportar) Then

            bPermisoEvento = True
            ' Import follows the same rule with the import permission. It also requires an active
            ' row, although the import form is opened without a company.
            bPermiteImportar = ((Not PlugInPantallaAbierta) And _
                            bExistenRows And _
                            bSeleccionoRow)
            strMsjPermisoEvento = TomarTexto(48200)

            ' TOOLTIP SHORTCUT
            strMsjPermisoEvento_ShortCut = String.Empty
            If Not bExistenRows Then
                strMsjPermisoEvento_ShortCut = TomarTexto(14001)
            ElseIf Not bSeleccionoRow Then
                strMsjPermisoEvento_ShortCut = TomarTexto(14002)
            ElseIf PlugInPantallaAbierta Then
                strMsjPermisoEvento_ShortCut = TomarTexto(14000)
            End If

        Else
            bPermisoEvento = False
            bPermiteImportar = False
            strMsjPermisoEvento = String.Empty
            strMsjPermisoEvento_ShortCut = String.Empty
        End If
        ActualizarHabilitacionYTooltipsParaHerramientas(HER_EmpresaImportar, bPermisoEvento, bPermiteImportar, _
                                                            strMsjPermisoEvento, strMsjPermisoEvento_ShortCut, Shortcut.F10)


    End Sub

#End Region

#Region " Herramientas Activar "

    ''' <summary>
    ''' Maps a tool key to its handler; keys not listed are ignored.
    ''' </summary>
    Protected Overrides Sub HerramientaActivada(ByVal strNombreDeHerramienta As String)

        Select Case strNombreDeHerramienta
            Case HER_EmpresasAgregar

                ManejarEmpresaAgregar()

                '------- Editar
            Case HER_EmpresasEditar
                ManejarEmpresaEditar()

                '------- Eliminar
            Case HER_EmpresasEliminar
                ManejarEmpresaEliminar()

                '------- VISUALIZAR
            Case HER_EmpresasVisualizar
                ManejarEmpresaVisualizar()

                '------- VisualizarLog
            Case HER_EmpresasVisualizarLogs
                ManejarEmpresaVisualizarLogs()

                '------- Exportar
            Case HER_EmpresaExportar
                ManejarEmpresaExportar()

                '------- Importar
            Case HER_EmpresaImportar
                ManejarEmpresaImportar()

        End Select

    End Sub

#End Region

#Region " Manejadores de Herramientas "

    ''' <summary>
    ''' When validation failed, a warning box is shown instead of the company form and the action is
    ''' Nada, so closing it only disposes the box and clears the open flag. In both cases the close
    ''' handler is attached and the open flag is sent.
    ''' </summary>
    Private Sub ManejarEmpresaAgregar()

        If Not _bCreacionTablaAlarmas Then
            _frmActualPantalla = New frmMsgBox(TomarTexto(80200), _
                        TomarTexto(81614) & " " & _
                        TomarTexto(81616), _
                        frmMsgBox.enMsgBoxTipo.Aviso, frmMsgBox.enMsgBoxBotones.Aceptar)
            _frmActualPantalla.Show(Me)
            _actualPantallaAccion = enActualPantallaAccion.Nada
        Else
            _frmActualPantalla = New frmEmpresaAgregarEditarVisualizar
            _frmActualPantalla.Show(Me)
            _actualPantallaAccion = enActualPantallaAccion.Agregar
        End If
        AddHandler _frmActualPantalla.FormClosed, AddressOf _FormClosed
        _CDSEnviar(enCDS.ActPlugInPantallaAbierta, True, True)

    End Sub
    ''' <summary>
    ''' Opens the form in edit mode on the active row's company. Without an active row nothing
    ''' happens and no open flag is sent.
    ''' </summary>
    Private Sub ManejarEmpresaEditar()

        If Not _grdEmpresas.ActiveRow Is Nothing Then
            _frmActualPantalla = New frmEmpresaAgregarEditarVisualizar(IBackgroundSkinBase.enModoPantalla.Editar, _
                                            CType(_grdEmpresas.ActiveRow.Tag, EmpresaEntity))
            _frmActualPantalla.Show(Me)
            _actualPantallaAccion = enActualPantallaAccion.Editar
            AddHandler _frmActualPantalla.FormClosed, AddressOf _FormClosed
            _CDSEnviar(enCDS.ActPlugInPantallaAbierta, True, True)
        End If

    End Sub
    ''' <summary>
    ''' First step of deletion. It refuses when some user of this company would have no other active
    ''' company, and otherwise asks for confirmation. The deletion itself happens in
    ''' FormClosedEliminarEmpresa after this box closes.
    ''' </summary>
    Private Sub ManejarEmpresaEliminar()

#Region " Logica "

        '------ NO existe ningun row en el grid
        '------ NO ha selecionado un row

        '1: En caso de que sea el ultimo usuario de la empresa muestra mensaje informativo (no se puede eliminar)
        '   Else
        '2: se procede a eliminar

#End Region

        Dim empresa As EmpresaEntity = Nothing
        Dim usuario As UsuarioEntity = Nothing
        Dim empresaAComprobar As EmpresaEntity = Nothing
        Dim Mensaje As String
        Dim Titulo As String

        Mensaje = String.Empty
        Titulo = String.Empty

        Dim bEnviar As Boolean = True
        Dim bOtroUsuarioEnEmpresa As Boolean = False


        If _grdEmpresas.ActiveRow IsNot Nothing Then

            empresa = CType(_grdEmpresas.ActiveRow.Tag, EmpresaEntity)

            '------- OK POR EMPRESA:
            '------- 1: En caso de que sea el ultimo usuario de la empresa muestra mensaje informativo (no se puede eliminar)

            If bEnviar Then
                ' The flag ends True when some user of the company has no other active company.
                ' Example: users U1 (also in active company B) and U2 (only here) give False for
                ' U1 and True for U2, so deletion is refused. A company without users leaves the
                ' flag False.
                For Each usuario In empresa.GetMultiUsuarioCollectionViaEmpresaUsuario(False)
                    bOtroUsuarioEnEmpresa = True

                    For Each empresaAComprobar In usuario.GetMultiEmpresaCollectionViaEmpresaUsuario(False)
                        If empresaAComprobar.EsActivoEmpresa And _
                            Not (empresaAComprobar.Idempresa = empresa.Idempresa) Then
                            bOtroUsuarioEnEmpresa = False
                            Exit For
                        End If
                    Next
                    If bOtroUsuarioEnEmpresa Then Exit For
                Next
                ' Informational box only. Its action Nada means closing it deletes nothing.
                If bOtroUsuarioEnEmpresa Then
                    Mensaje = TomarTexto(33605)
                    _frmActualPantalla = New frmMsgBox(TomarTexto(32202), Mensaje, _
                                                        frmMsgBox.enMsgBoxTipo.Informacion, frmMsgBox.enMsgBoxBotones.Aceptar)
                    _frmActualPantalla.Show(Me)
                    _actualPantallaAccion = enActualPantallaAccion.Nada
                    bEnviar = False
                End If
            End If

            '------- OK POR EMPRESA:
            '------- 2: se procede a eliminar
            If bEnviar Then

                ' Confirmation box with Si/No buttons; the trimmed company name fills the text's
                ' argument.
                Mensaje = TomarTextoConArgs(33606, New String() {empresa.NombreEmpresa.Trim()})
                _frmActualPantalla = New frmMsgBox(TomarTexto(32202), Mensaje, _
                                                    frmMsgBox.enMsgBoxTipo.Confirmar, frmMsgBox.enMsgBoxBotones.SiNo)

                ' The entity rides on the box's Tag, so FormClosedEliminarEmpresa reads the
                ' company from the closed box rather than from the grid.
                _frmActualPantalla.Tag = empresa
                _frmActualPantalla.Show(Me)
                _actualPantallaAccion = enActualPantallaAccion.Eliminar
            End If

            '------- Conectar eventos pantalle abierta cds
            AddHandler _frmActualPantalla.FormClosed, AddressOf _FormClosed
            ' Both branches set _frmActualPantalla, so the close handler and the open flag apply
            ' to whichever box was shown.
            _CDSEnviar(enCDS.ActPlugInPantallaAbierta, True, True)


        End If

    End Sub

    Private Class ThreadEliminarEmpresa
        Inherits BaseThread

        Private _frmEspera As frmEspera = Nothing
        Private _iIDEmpresa As Integer = -1
        Private _iIDUsuario As Integer = -1
        Private _strNombreEmpresa As String = String.Empty

        Private _strEmpresaGrupoEliminado As String = String.Empty
        Private _bErrorGrupoEliminado As Boolean = False

        Public Sub New(ByVal frmEspera As frmEspera, ByVal iIDEmpresa As Integer, _
                        ByVal iIDUsuario As Integer, ByVal strNombreEmpresa As String)
            _frmEspera = frmEspera
            _iIDEmpresa = iIDEmpresa
            _iIDUsuario = iIDUsuario
            _strNombreEmpresa = strNombreEmpresa
        End Sub

        Private Sub EliminarEmpresa()

            Dim dbTrans As Transaction = Nothing

            Try
                dbTrans = New Transaction(IsolationLevel.ReadCommitted, "EliminarEmpresa")

                '------- Despues de eliminar la empresa lleva a eliminar todo el modelo
                SoporteEmpresas.EliminarEmpresa(_iIDEmpresa, dbTrans)

                '------- Eliminar grupo si no esta en uso por nadie
                Try
                    EliminarEmpresaGrupoNoEnuso(_strEmpresaGrupoEliminado, dbTrans)
                Catch ex As Exception
                    MsjError = ObtenerUltimoInnerExptionMsj(ex)
                    BaseThreadExitoso = False
                    _bErrorGrupoEliminado = True
                End Try
                If Not _bErrorGrupoEliminado Then
                    '------ CHANGE LOG DONE
                    AgregarChangeLog(_iIDEmpresa, _iIDUsuario, _iIDEmpresa, _
                        enDBChangeLogArea.Empresa, enDBChangeLogAccionTipo.Eliminado, _
                        "##**n**##".Replace("n", (32000).ToString()) & " [" & _strNombreEmpresa.Trim() & "].", dbTrans)

                    dbTrans.Commit()
                    BaseThreadExitoso = True

                Else
                    dbTrans.Rollback()

                End If

            Catch ex As Exception
                If Not dbTrans Is Nothing Then dbTrans.Rollback()
                MsjError = ObtenerUltimoInnerExptionMsj(ex)
                BaseThreadExitoso = False
            Finally
                If Not dbTrans Is Nothing Then dbTrans.Dispose()
            End Try

        End Sub

        Public ReadOnly Property EmpresaGrupoEliminado() As String
            Get
                Return _strEmpresaGrupoEliminado
            End Get
        End Property

        Public ReadOnly Property ErrorGrupoEliminado() As Boolean
            Get
                Return _bErrorGrupoEliminado
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Read-only view of the active row's company; closing it needs no follow-up.
    ''' </summary>
    Private Sub ManejarEmpresaVisualizar()

        If Not _grdEmpresas.ActiveRow Is Nothing Then
            _frmActualPantalla = New frmEmpresaAgregarEditarVisualizar(IBackgroundSkinBase.enModoPantalla.Visualizacion, _
                                            CType(_grdEmpresas.ActiveRow.Tag, EmpresaEntity))
            _frmActualPantalla.Show(Me)
            _actualPantallaAccion = enActualPantallaAccion.Visualizar
            AddHandler _frmActualPantalla.FormClosed, AddressOf _FormClosed
            _CDSEnviar(enCDS.ActPlugInPantallaAbierta, True, True)
        End If

    End Sub
    ''' <summary>
    ''' Opens the change-log viewer filtered to the Empresa area and the active company id.
    ''' </summary>
    Private Sub ManejarEmpresaVisualizarLogs()

        If Not _grdEmpresas.ActiveRow Is Nothing Then
            _frmActualPantalla = New frmLogsVisualizar(GTAccesoCapaDatosSoporte.enDBChangeLogArea.Empresa, _
                                        CType(_grdEmpresas.ActiveRow.Tag, EmpresaEntity).Idempresa, True)
            _frmActualPantalla.Show(Me)
            _actualPantallaAccion = enActualPantallaAccion.VisualizarLogs
            AddHandler _frmActualPantalla.FormClosed, AddressOf _FormClosed
            _CDSEnviar(enCDS.ActPlugInPantallaAbierta, True, True)
        End If

    End Sub
    ''' <summary>
    ''' Export form in export mode for the active company; closing it needs no refresh.
    ''' </summary>
    Private Sub ManejarEmpresaExportar()

        If Not _grdEmpresas.ActiveRow Is Nothing Then
            _frmActualPantalla = New frmEmpresaExportar(IBackgroundSkinBase.enModoPantalla.Exportar, _
                                            CType(_grdEmpresas.ActiveRow.Tag, EmpresaEntity))
            _frmActualPantalla.Show(Me)
            _actualPantallaAccion = enActualPantallaAccion.Exportar
            AddHandler _frmActualPantalla.FormClosed, AddressOf _FormClosed
            _CDSEnviar(enCDS.ActPlugInPantallaAbierta, True, True)
        End If

    End Sub
    ''' <summary>
    ''' The import form is created without a company. FormClosedImportarEmpresa reads the imported
    ''' and overwritten ids from it.
    ''' </summary>
    Private Sub ManejarEmpresaImportar()

        If Not _grdEmpresas.ActiveRow Is Nothing Then
            _frmActualPantalla = New frmEmpresaImportar
            _frmActualPantalla.Show(Me)
            _actualPantallaAccion = enActualPantallaAccion.Importar
            AddHandler _frmActualPantalla.FormClosed, AddressOf _FormClosed
            _CDSEnviar(enCDS.ActPlugInPantallaAbierta, True, True)
        End If

    End Sub

#End Region

#Region " FormClosed "

    ''' <summary>
    ''' Close handler for every child form. It detaches itself, runs the follow-up for the recorded
    ''' action, then disposes the form and sends the open flag as False.
    ''' </summary>
    Private Sub _FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)

        RemoveHandler _frmActualPantalla.FormClosed, AddressOf _FormClosed

        Select Case _actualPantallaAccion
            Case enActualPantallaAccion.Agregar
                FormClosedAgregarEditarEmpresa()
            Case enActualPantallaAccion.Editar
                FormClosedAgregarEditarEmpresa()
            Case enActualPantallaAccion.Eliminar
                FormClosedEliminarEmpresa()
            Case enActualPantallaAccion.Importar
                FormClosedImportarEmpresa()
        End Select

        ' Disposal comes after the follow-up because those methods read ResultadoDePantalla, Tag
        ' and other properties from _frmActualPantalla.
        _frmActualPantalla.Dispose()
        _frmActualPantalla = Nothing

        _CDSEnviar(enCDS.ActPlugInPantallaAbierta, False, True)

    End Sub

    ''' <summary>
    ''' Applies an accepted add or edit. If the saved company is the selected one, the selected
    ''' company and the current period are reloaded and change messages are sent; otherwise the
    ''' company administration message is sent. The grid then reloads with the saved company active.
    ''' </summary>
    Private Sub FormClosedAgregarEditarEmpresa()

        Dim empresa As EmpresaEntity = Nothing
        Dim empresaSel As EmpresaSeleccionada = Nothing
        Dim frmAE As frmEmpresaAgregarEditarVisualizar = Nothing

        empresaSel = SistemaPreferencias.EmpresaSeleccionada
        frmAE = CType(_frmActualPantalla, frmEmpresaAgregarEditarVisualizar)

        If frmAE.ResultadoDePantalla = enResultadoDePantalla.Aceptar Then
            empresa = frmAE.Empresa
            ' The selected company is reloaded through ObtenerEmpresa rather than taken from the
            ' form's entity. The current period is rebuilt from its first day of the running
            ' period.
            If empresa.Idempresa = empresaSel.Empresa.Idempresa Then
                '------ UPDATE Empresa Seleccionada
                empresaSel.LlevarEmpresa(ObtenerEmpresa(empresaSel.Empresa.Idempresa))
                SistemaPreferencias.ActualPeriodo = New TesoreriaPeriodo(empresaSel.FechaPrimerDiaPeriodoEnCurso, empresaSel.Empresa)
                _CDSEnviar(enCDS.LlevarControlesAEmpresaActPeriod, False, True)

                '------- enCDS.ModPeriodos COMODIN
                If frmAE.ModPeriodos Then _CDSEnviar(enCDS.ModPeriodos, Nothing, False)
                '------- enCDS.ModPresentacionMoneda COMODIN
                If frmAE.PresentacionMonedaCambiar Then _CDSEnviar(enCDS.ModPresentacionMoneda, Nothing, False)
            Else
                _CDSEnviar(enCDS.ActEmpresasADM, Nothing, True)
            End If

            '------- UPDATE _grdEmpresas
            ActualizarDataDelGridEmpresas(True, empresa.Idempresa)

            ' A change-log message goes out only when the form wrote a log entry. A period log
            ' message follows only for the selected company when its periods changed.
            If frmAE.EstaActualizadoLog Then
                _CDSEnviar(enCDS.ActChangeLogEvento, GTAccesoCapaDatosSoporte.enDBChangeLogArea.Empresa, True)
            End If
            If empresa.Idempresa = empresaSel.Empresa.Idempresa And frmAE.ModPeriodos Then
                _CDSEnviar(enCDS.ActChangeLogEvento, GTAccesoCapaDatosSoporte.enDBChangeLogArea.Periodo, True)
            End If

        End If

        ' The account list (option 2) saves its accounts at once, whatever the form returns.
        _CDSEnviar(enCDS.CuentasActualizar, Nothing, False)

    End Sub
    ''' <summary>
    ''' Second step of deletion, run when the confirmation box closes. After Si there, a modal
    ''' warning asks again, and only a second Si deletes. A failure in the group cleanup is reported
    ''' but the change log and refresh still run; a failure in the company delete skips them.
    ''' </summary>
    Private Sub FormClosedEliminarEmpresa()

        Dim threadEliminarEmpresa As ThreadEliminarEmpresa
        Dim empresa As EmpresaEntity
        Dim frmEspera As frmEspera
        Dim iIDEmpresa As Integer
        Dim strEmpresaGrupoEliminado As String
        Dim strMensaje As String = String.Empty
        empresa = Nothing
        frmEspera = Nothing
        iIDEmpresa = -1
        threadEliminarEmpresa = Nothing
        Dim strMsjInfoGrupoEmpresa As String
        Dim threadEliminarEmpresaFrm As Threading.Thread = Nothing
        strEmpresaGrupoEliminado = String.Empty
        strMsjInfoGrupoEmpresa = String.Empty

        ' Proceeds only when the confirmation box returned Si; the company comes from the box's
        ' Tag.
        If CType(_frmActualPantalla, IPantallaStandard).ResultadoDePantalla = enResultadoDePantalla.Si Then
            empresa = CType(_frmActualPantalla.Tag, EmpresaEntity)
            iIDEmpresa = empresa.Idempresa
            strMensaje = TomarTextoConArgs(33601, New String() {empresa.NombreEmpresa.Trim()})
            ' Second, modal confirmation shown as a warning. Any answer other than Si ends the
            ' method without changes.
            If AyudaPantalla.MostrarMensajeModal(Me, TomarTexto(32202), strMensaje, _
                                    frmMsgBox.enMsgBoxTipo.Aviso, frmMsgBox.enMsgBoxBotones.SiNo, "", "", "") = enResultadoDePantalla.Si Then

                Try
                    SoporteEmpresas.EliminarEmpresa(empresa.Idempresa, Nothing)

                    '------- Eliminar grupo si no esta en uso por nadie
                    Try
                        ' The group message is shown only when EliminarEmpresaGrupoNoEnuso returns
                        ' True. The name it yields is placed after two line breaks in the text
                        ' argument.
                        If EliminarEmpresaGrupoNoEnuso(strEmpresaGrupoEliminado, Nothing) Then
                            strMsjInfoGrupoEmpresa = System.Environment.NewLine & _
                                System.Environment.NewLine & _
                                strEmpresaGrupoEliminado
                            AyudaPantalla.MostrarMensajeModal(Me, TomarTexto(32202), _
                                TomarTextoConArgs(33604, New String() {strMsjInfoGrupoEmpresa}), _
                                frmMsgBox.enMsgBoxTipo.Informacion, frmMsgBox.enMsgBoxBotones.Aceptar, "", "", "")
                        End If
                    Catch exGrupo As Exception
                        strMsjInfoGrupoEmpresa = System.Environment.NewLine & System.Environment.NewLine & _
                            ObtenerUltimoInnerExptionMsj(exGrupo)
                        AyudaPantalla.MostrarMensajeModal(Me, TomarTexto(32202), _
                            TomarTextoConArgs(33603, New String() {strMsjInfoGrupoEmpresa}), _
                            frmMsgBox.enMsgBoxTipo.ErrorFatal, frmMsgBox.enMsgBoxBotones.Aceptar, "", "", "")
                    End Try

                    '------ CHANGE LOG DONE
                    AgregarChangeLog(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, _
                        SistemaPreferencias.UsuarioConectado.Usuario.Idusuario, iIDEmpresa, _
                        enDBChangeLogArea.Empresa, enDBChangeLogAccionTipo.Eliminado, _
                        "##**n**##".Replace("n", (32000).ToString()) & " [" & empresa.NombreEmpresa.Trim() & "].", Nothing)

                    ' The change log above stores the selected company and user ids with the
                    ' deleted id. Its text is the literal ##**32000**## followed by the name in
                    ' brackets. The reload passes False because the deleted row is gone, so the
                    ' first row becomes active.
                    _CDSEnviar(enCDS.ActEmpresasADM, Nothing, True)
                    ActualizarDataDelGridEmpresas(False)

                    '------- CAMBIO EN EVENTOS
                    _CDSEnviar(enCDS.ActChangeLogEvento, GTAccesoCapaDatosSoporte.enDBChangeLogArea.Empresa, True)

                Catch ex As Exception
                    ' Covers the company delete, the change log and the messages. The text
                    ' argument is the error's last inner message after two line breaks.
                    strMsjInfoGrupoEmpresa = System.Environment.NewLine & System.Environment.NewLine & _
                        ObtenerUltimoInnerExptionMsj(ex)
                    AyudaPantalla.MostrarMensajeModal(Me, TomarTexto(32202), _
                        TomarTextoConArgs(33602, New String() {strMsjInfoGrupoEmpresa}), _
                        frmMsgBox.enMsgBoxTipo.ErrorFatal, frmMsgBox.enMsgBoxBotones.Aceptar, "", "", "")
                End Try
            End If
        End If

    End Sub
    ''' <summary>
    ''' Applies an accepted import. When the overwritten company is the selected one, the overwrite
    ''' message carries the imported id before the administration message; otherwise a change-log
    ''' message follows the reload. In both cases the imported company becomes the active row.
    ''' </summary>
    Private Sub FormClosedImportarEmpresa()

        Dim empresaSel As EmpresaSeleccionada = Nothing
        Dim frmImportar As frmEmpresaImportar = Nothing

        empresaSel = SistemaPreferencias.EmpresaSeleccionada
        frmImportar = CType(_frmActualPantalla, frmEmpresaImportar)

        If frmImportar.ResultadoDePantalla = enResultadoDePantalla.Aceptar Then
            If frmImportar.IDEmpresaSobreescribir = empresaSel.Empresa.Idempresa Then
                '------- _grdEmpresas sobreescrito mandando a que actualice datos que seria la 
                '------- empresa a la que apunta sobreescribir
                _CDSEnviar(enCDS.ActEmpresaSobreescribirImportada, frmImportar.IDEmpresaImportado, True)
                _CDSEnviar(enCDS.ActEmpresasADM, Nothing, True)
                '------- Update _grdEmpresas
                ActualizarDataDelGridEmpresas(True, frmImportar.IDEmpresaImportado)
            Else
                _CDSEnviar(enCDS.ActEmpresasADM, Nothing, True)
                '------- Update _grdEmpresas
                ActualizarDataDelGridEmpresas(True, frmImportar.IDEmpresaImportado)
                '------- CHANGE LOG
                _CDSEnviar(enCDS.ActChangeLogEvento, GTAccesoCapaDatosSoporte.enDBChangeLogArea.Empresa, True)
            End If
        End If

    End Sub

#End Region

#Region " Manejadores de Grid "

    ''' <summary>
    ''' Swaps text colours on row activation: the previously active row goes back to black and the
    ''' new one to white. It runs only after construction has finished. Any exception is swallowed,
    ''' so a failure leaves the colours partly set.
    ''' </summary>
    Private Sub _gridBeforeRowActivate(ByVal sender As Object, ByVal e As RowEventArgs)

        Dim iCampoUsuario As Integer = -1
        Dim row As UltraGridRow = Nothing
        Dim usuario As UsuarioConectado = Nothing

        '------ Ponemos transitorio el control cuando ocurre algo que no sea la primera interaccion con el control
        '------ esto visualiza el row activo nuevo mientras se ejecuta el método de intereaccion con el control.

        If EsInicializar Then

            usuario = SistemaPreferencias.UsuarioConectado

            Try
                ' A row dropped by a reload is no longer in the grid and is not reset.
                If Not _rowUltimoActivo Is Nothing AndAlso _grdEmpresas.Rows.Contains(_rowUltimoActivo) Then
                    row = _rowUltimoActivo
                    row.Cells(COL_Nombre).Appearance.ForeColor = Color.Black
                    row.Cells(COL_NIF).Appearance.ForeColor = Color.Black
                    row.Cells(COL_EsActivo).Appearance.ForeColor = Color.Black
                    row.Cells(COL_SimboloMoneda).Appearance.ForeColor = Color.Black
                    row.Cells(COL_FechaInicialPeriodo).Appearance.ForeColor = Color.Black
                    row.Cells(COL_Parametrizacion).Appearance.ForeColor = Color.Black
                    row.Cells(COL_Administradores).Appearance.ForeColor = Color.Black
                    row.Cells(COL_GrupoDeEmpresas).Appearance.ForeColor = Color.Black
                    row.Cells(COL_PeriodosHistoricos).Appearance.ForeColor = Color.Black
                    row.Cells(COL_PeriodosEnEstudio).Appearance.ForeColor = Color.Black
                    row.Cells(COL_Notas).Appearance.ForeColor = Color.Black

                    ' Keys colCampoDeUsuario1 to colCampoDeUsuarioN are built from the count. They
                    ' match the column keys built from each field's sequence when the sequences
                    ' run from 1 to N.
                    For iCampoUsuario = 1 To _iNroCamposUsuarios
                        row.Cells(COL_CampoDeUsuario & iCampoUsuario.ToString()).Appearance.ForeColor = Color.Black
                    Next
                End If

                If Not e.Row Is Nothing Then

                    row = e.Row
                    row.Cells(COL_Nombre).Appearance.ForeColor = Color.White
                    row.Cells(COL_NIF).Appearance.ForeColor = Color.White
                    row.Cells(COL_EsActivo).Appearance.ForeColor = Color.White
                    row.Cells(COL_SimboloMoneda).Appearance.ForeColor = Color.White
                    row.Cells(COL_FechaInicialPeriodo).Appearance.ForeColor = Color.White
                    row.Cells(COL_Parametrizacion).Appearance.ForeColor = Color.White
                    row.Cells(COL_Administradores).Appearance.ForeColor = Color.White
                    row.Cells(COL_GrupoDeEmpresas).Appearance.ForeColor = Color.White
                    row.Cells(COL_PeriodosHistoricos).Appearance.ForeColor = Color.White
                    row.Cells(COL_PeriodosEnEstudio).Appearance.ForeColor = Color.White
                    row.Cells(COL_Notas).Appearance.ForeColor = Color.White

                    For iCampoUsuario = 1 To _iNroCamposUsuarios
                        row.Cells(COL_CampoDeUsuario & iCampoUsuario.ToString()).Appearance.ForeColor = Color.White
                    Next

                    ' Remembered so the next activation can reset this row.
                    _rowUltimoActivo = row

                Else
                    _rowUltimoActivo = Nothing
                End If
            Catch ex As Exception
            End Try

        End If
    End Sub
    ''' <summary>
    ''' Tools are refreshed after the active row changes, since edit, delete, view, log, export and
    ''' import depend on it.
    ''' </summary>
    Private Sub _gridAfterRowActivate(ByVal sender As Object, ByVal e As EventArgs)
        ActualizarHabilitacionYTooltipsParaHerramientas()
    End Sub
    ''' <summary>
    ''' Keyboard actions on the grid work only without modifiers and with no open form. Enter edits,
    ''' or views when editing is not permitted; Delete starts deletion. The Permite flags are those
    ''' last computed by ActualizarHabilitacionYTooltipsParaHerramientas.
    ''' </summary>
    Private Sub _gridAlarmasKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)

        If Not PlugInPantallaAbierta Then
            If e.Modifiers = Keys.None Then
                Select Case e.KeyCode
                    Case Keys.Enter
                        If PermiteEditar Then
                            ManejarEmpresaEditar()
                        ElseIf PermiteVisualizar Then
                            ManejarEmpresaVisualizar()
                        End If
                    Case Keys.Delete
                        If PermiteEliminar Then
                            ManejarEmpresaEliminar()
                        End If
                End Select
            End If
        End If

    End Sub
    ''' <summary>
    ''' Double-click follows the Enter rule: edit when allowed, otherwise view.
    ''' </summary>
    Private Sub _gridDoubleClickRow(ByVal sender As Object, ByVal e As DoubleClickRowEventArgs)
        If Not PlugInPantallaAbierta Then
            If PermiteEditar Then
                ManejarEmpresaEditar()
            ElseIf PermiteVisualizar Then
                ManejarEmpresaVisualizar()
            End If
        End If
    End Sub

#End Region

#Region " Operaciones con Grids - Datos "

    ''' <summary>
    ''' Rebuilds the grid's columns. It binds a fresh UltraDataSource with nine fixed columns, one
    ''' column per user-defined field, then the active and notes columns, and configures matching
    ''' grid columns for position, width, alignment and default visibility.
    ''' ActualizarDataDelGridEmpresas relies on this data source column order when it fills rows by
    ''' index.
    ''' </summary>
    Private Sub InicializarGridColumnasEmpresas()

        Dim band As UltraGridBand = _grdEmpresas.DisplayLayout.Bands(0)
        Dim col As UltraGridColumn = Nothing
        Dim camposUsuariosEmpresa As UsuarioCamposEmpresaMasterCollection = Nothing
        Dim campoUsuarioEmpresa As UsuarioCamposEmpresaMasterEntity = Nothing
        Dim uds As Infragistics.Win.UltraWinDataSource.UltraDataSource = Nothing

        ' IsLoading makes ActualizarHabilitacionYTooltipsParaHerramientas return early while the
        ' grid is half built.
        Me.IsLoading = True

        ' The old selector is cleared and replaced, so columns of removed user fields are not
        ' kept.
        _selectorColumnaEmpresas.Clear()
        _selectorColumnaEmpresas = New SelectorColumna(_grdEmpresas)

        ' The field list sets both the extra columns and _iNroCamposUsuarios. With no fields the
        ' count is 0 and only the fixed columns exist.
        camposUsuariosEmpresa = ObtenerCamposDeUsuariosEmpresa(False)
        _iNroCamposUsuarios = camposUsuariosEmpresa.Count

        'Inicializamos ds que se manejara para llevar la data
        uds = New Infragistics.Win.UltraWinDataSource.UltraDataSource()
        ' Binding a new source drops the existing rows and the active row, so both callers reload
        ' the data afterwards.
        _grdEmpresas.DataSource = uds

        _grdEmpresas.BeginInit()
        uds.BeginInit()

        uds.Band.Columns.Clear()
        uds.Band.Columns.Add(COL_Nombre, GetType(String))
        uds.Band.Columns.Add(COL_NIF, GetType(String))
        uds.Band.Columns.Add(COL_SimboloMoneda, GetType(String))
        uds.Band.Columns.Add(COL_FechaInicialPeriodo, GetType(String))
        uds.Band.Columns.Add(COL_Parametrizacion, GetType(String))
        uds.Band.Columns.Add(COL_PeriodosHistoricos, GetType(String))
        uds.Band.Columns.Add(COL_PeriodosEnEstudio, GetType(String))
        uds.Band.Columns.Add(COL_Administradores, GetType(String))
        uds.Band.Columns.Add(COL_GrupoDeEmpresas, GetType(String))


        ' User field columns go between the group column (index 8) and the active column, so they
        ' take indexes 9 onward in the order returned.
        For Each campoUsuarioEmpresa In camposUsuariosEmpresa
            uds.Band.Columns.Add(COL_CampoDeUsuario & campoUsuarioEmpresa.SecuenciaUsuarioCamposEmpresaMaster.ToString(), GetType(String))
        Next

        ' Active and notes are added last, so they are always the final two slots filled by
        ' ActualizarDataDelGridEmpresas.
        uds.Band.Columns.Add(COL_EsActivo, GetType(String))
        uds.Band.Columns.Add(COL_Notas, GetType(String))

#Region " UNBOUND "
        ' Removes unbound columns before the keyed columns are added to the band for their layout
        ' settings.
        band.Columns.ClearUnbound()

        col = New UltraGridColumn(COL_Nombre)
        col.Header.VisiblePosition = 0
        col.Header.Appearance.TextHAlign = HAlign.Left
        col.CellAppearance.TextHAlign = HAlign.Left
        col.Width = 150
        col.MinWidth = 50
        band.Columns.AddRange(New Object() {col})
        _selectorColumnaEmpresas.AddGridColumnToSelector(col.Key, String.Empty)
        ' The company name is used as the scroll tip while scrolling.
        _grdEmpresas.DisplayLayout.Bands(0).ScrollTipField = col.Key
        '------------------------------------------------------------------------------------------------
        col = New UltraGridColumn(COL_NIF)
        col.Header.VisiblePosition = 1
        col.Header.Appearance.TextHAlign = HAlign.Left
        col.CellAppearance.TextHAlign = HAlign.Left
        col.Width = 75
        col.MinWidth = 20
        band.Columns.AddRange(New Object() {col})
        _selectorColumnaEmpresas.AddGridColumnToSelector(col.Key, String.Empty)
        '------------------------------------------------------------------------------------------------
        col = New UltraGridColumn(COL_SimboloMoneda)
        col.Header.VisiblePosition = 2
        col.Width = 65
        col.MinWidth = 20
        col.Header.Appearance.TextHAlign = HAlign.Center
        col.CellAppearance.TextHAlign = HAlign.Center
        ' Columns marked Hidden start hidden; name, NIF and active stay visible by default.
        col.Hidden = True
        band.Columns.AddRange(New Object() {col})
        _selectorColumnaEmpresas.AddGridColumnToSelector(col.Key, String.Empty)
        '------------------------------------------------------------------------------------------------
        col = New UltraGridColumn(COL_FechaInicialPeriodo)
        col.Header.VisiblePosition = 3
        col.Width = 100
        col.Header.Appearance.TextHAlign = HAlign.Left
        col.CellAppearance.TextHAlign = HAlign.Left
        col.MinWidth = 20
        col.Hidden = True
        band.Columns.AddRange(New Object() {col})
        _selectorColumnaEmpresas.AddGridColumnToSelector(col.Key, String.Empty)
        '------------------------------------------------------------------------------------------------
        col = New UltraGridColumn(COL_Parametrizacion)
        col.Header.VisiblePosition = 4
        col.Width = 100
        col.MinWidth = 20
        col.Hidden = True
        col.Header.Appearance.TextHAlign = HAlign.Left
        col.CellAppearance.TextHAlign = HAlign.Left
        band.Columns.AddRange(New Object() {col})
        _selectorColumnaEmpresas.AddGridColumnToSelector(col.Key, String.Empty)
        '------------------------------------------------------------------------------------------------
        col = New UltraGridColumn(COL_Administradores)
        col.Header.VisiblePosition = 5
        col.Width = 100
        col.MinWidth = 20
        col.Hidden = True
        col.Header.Appearance.TextHAlign = HAlign.Left
        col.CellAppearance.TextHAlign = HAlign.Left
        band.Columns.AddRange(New Object() {col})
        _selectorColumnaEmpresas.AddGridColumnToSelector(col.Key, String.Empty)
        '------------------------------------------------------------------------------------------------
        col = New UltraGridColumn(COL_GrupoDeEmpresas)
        col.Header.VisiblePosition = 6
        col.Width = 100
        col.MinWidth = 20
        col.Hidden = True
        col.Header.Appearance.TextHAlign = HAlign.Left
        col.CellAppearance.TextHAlign = HAlign.Left
        band.Columns.AddRange(New Object() {col})
        _selectorColumnaEmpresas.AddGridColumnToSelector(col.Key, String.Empty)
        '------------------------------------------------------------------------------------------------
        col = New UltraGridColumn(COL_PeriodosHistoricos)
        col.Header.VisiblePosition = 7
        col.Width = 100
        col.MinWidth = 20
        col.Hidden = True
        col.Header.Appearance.TextHAlign = HAlign.Left
        col.CellAppearance.TextHAlign = HAlign.Left
        band.Columns.AddRange(New Object() {col})
        _selectorColumnaEmpresas.AddGridColumnToSelector(col.Key, String.Empty)
        '------------------------------------------------------------------------------------------------
        col = New UltraGridColumn(COL_PeriodosEnEstudio)
        col.Header.VisiblePosition = 8
        col.Width = 100
        col.MinWidth = 20
        col.Hidden = True
        col.Header.Appearance.TextHAlign = HAlign.Left
        col.CellAppearance.TextHAlign = HAlign.Left
        band.Columns.AddRange(New Object() {col})
        _selectorColumnaEmpresas.AddGridColumnToSelector(col.Key, String.Empty)
        '------------------------------------------------------------------------------------------------
        For Each campoUsuarioEmpresa In camposUsuariosEmpresa
            col = New UltraGridColumn(COL_CampoDeUsuario & campoUsuarioEmpresa.SecuenciaUsuarioCamposEmpresaMaster.ToString())
            col.Header.Caption = campoUsuarioEmpresa.NombreUsuarioCamposEmpresaMaster
            ' Position is sequence plus 8, so sequence 1 follows the last fixed column at position
            ' 8. Example: three fields with sequences 1 to 3 take positions 9 to 11.
            col.Header.VisiblePosition = campoUsuarioEmpresa.SecuenciaUsuarioCamposEmpresaMaster + 8
            col.Header.Appearance.TextHAlign = HAlign.Left
            col.CellAppearance.TextHAlign = HAlign.Left
            col.Width = 100
            col.MinWidth = 20
            col.Hidden = True
            ' The field's notes become the header tooltip only when they are neither null nor
            ' empty.
            If Not campoUsuarioEmpresa.TestCurrentFieldValueForNull(UsuarioCamposEmpresaMasterFieldIndex.NotasUsuarioCamposEmpresaMaster) And _
            campoUsuarioEmpresa.NotasUsuarioCamposEmpresaMaster.Length > 0 Then
                col.Header.ToolTipText = campoUsuarioEmpresa.NotasUsuarioCamposEmpresaMaster
            Else
                col.Header.ToolTipText = String.Empty
            End If
            band.Columns.AddRange(New Object() {col})
            _selectorColumnaEmpresas.AddGridColumnToSelector(col.Key, campoUsuarioEmpresa.NombreUsuarioCamposEmpresaMaster)
        Next
        '------------------------------------------------------------------------------------------------
        col = New UltraGridColumn(COL_EsActivo)
        ' Placed after the user fields. With three fields, the active column sits at 12 and notes
        ' at 13.
        col.Header.VisiblePosition = camposUsuariosEmpresa.Count + 9
        col.Header.Appearance.TextHAlign = HAlign.Left
        col.CellAppearance.TextHAlign = HAlign.Left
        col.Width = 35
        col.MinWidth = 20
        band.Columns.AddRange(New Object() {col})
        _selectorColumnaEmpresas.AddGridColumnToSelector(col.Key, String.Empty)
        '------------------------------------------------------------------------------------------------
        col = New UltraGridColumn(COL_Notas)
        col.Header.VisiblePosition = camposUsuariosEmpresa.Count + 10
        col.Header.Appearance.TextHAlign = HAlign.Left
        col.CellAppearance.TextHAlign = HAlign.Left
        col.Hidden = True
        col.Width = 150
        col.MinWidth = 20
        band.Columns.AddRange(New Object() {col})
        _selectorColumnaEmpresas.AddGridColumnToSelector(col.Key, String.Empty)
        '------------------------------------------------------------------------------------------------
#End Region

        ' EndInit on both objects closes the batch opened by BeginInit, and IsLoading is cleared
        ' after it.
        uds.EndInit()
        _grdEmpresas.EndInit()

        Me.IsLoading = False

    End Sub
    ''' <summary>
    ''' Reloads all rows from the database for the connected user. The row made active is the
    ''' company with iActivoItemID, or, when bEvitarReseleccionarActivo is True and no id was given,
    ''' the company active before the reload. If neither is found, the first row becomes active.
    ''' Each row keeps its EmpresaEntity in Tag.
    ''' </summary>
    Private Sub ActualizarDataDelGridEmpresas(ByVal bEvitarReseleccionarActivo As Boolean, Optional ByVal iActivoItemID As Integer = -1)

        Dim band As UltraGridBand = Nothing
        Dim empresas As EmpresaCollection = Nothing
        Dim empresa As EmpresaEntity = Nothing
        Dim iNumCol As Integer = -1
        Dim elem() As Object
        Dim rowEmpresa As UltraGridRow = Nothing
        Dim usuario As UsuarioEntity = Nothing
        Dim RequiredUser As UsuarioCamposEmpresaMasterEmpresaEntity = Nothing
        Dim rowNueva As UltraGridRow = Nothing
        Dim usuarioConectado As UsuarioConectado = Nothing
        Dim col As UltraGridColumn
        Dim ind As SortIndicator

        Me.IsLoading = True

        ' Example: True with active company 7 and no id sets iActivoItemID to 7. When an id such
        ' as 12 is passed, 12 is kept.
        If bEvitarReseleccionarActivo = True AndAlso _
            Not _grdEmpresas.ActiveRow Is Nothing And iActivoItemID < 0 Then
            iActivoItemID = CType(_grdEmpresas.ActiveRow.Tag, EmpresaEntity).Idempresa
        End If

        usuarioConectado = SistemaPreferencias.UsuarioConectado
        usuario = SistemaPreferencias.UsuarioConectado.Usuario

        empresas = ObtenerEmpresas(False, usuarioConectado.Usuario.Idusuario)

        'Inicializamos columnas
        iNumCol = _grdEmpresas.DisplayLayout.Bands(0).Columns.Count
        ' One slot per grid column, filled by index in data source order. A change to the column
        ' order in InicializarGridColumnasEmpresas must be mirrored here.
        ReDim elem(iNumCol - 1)

        'Cargamos la información
        _grdEmpresas.BeginUpdate()
        ' Rows are cleared through the data source inside BeginUpdate, so the grid repaints once
        ' at EndUpdate.
        CType(_grdEmpresas.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Clear()

#Region " Poner a la tabla que se ordene el ftff "

        band = _grdEmpresas.DisplayLayout.Bands(0)
        ' Assigns custom comparers to the three columns whose raw date or integer values are also
        ' stored in cell tags below, next to their displayed text.
        band.Columns(COL_FechaInicialPeriodo).SortComparer = New SortParaFechaTag
        band.Columns(COL_PeriodosHistoricos).SortComparer = New SortParaIntegerTag
        band.Columns(COL_PeriodosEnEstudio).SortComparer = New SortParaIntegerTag

#End Region

        For Each empresa In empresas

            ' Cleared for each company, so values from the previous company, notably user fields
            ' it set, do not carry over.
            Array.Clear(elem, 0, elem.Length)
            elem(0) = empresa.NombreEmpresa

            ' A blank or all-space NIF shows as a dash.
            If empresa.Nifempresa.Trim().Length = 0 Then
                elem(1) = "-"
            Else
                elem(1) = empresa.Nifempresa
            End If

            elem(2) = empresa.MonedaEmpresa

            elem(3) = Format(empresa.FechaPeriodoInicialEmpresa.Day, "#00") + " " + _
                ObtenerMesDelAnoLargo(empresa.FechaPeriodoInicialEmpresa.Month)

            elem(4) = ObtenerEmpresaParametrosAsString(empresa)
            elem(5) = empresa.PeriodosHistoricosEmpresa
            elem(6) = empresa.PeriodosEnEstudioEmpresa
            elem(7) = ObtenerEmpresaAdministradoresAsString(empresa.Idempresa)
            elem(8) = ObtenerEmpresaGruposAsString(empresa.Idempresa)

            ' User field values: deleted fields are skipped, and an empty value shows a dash. A
            ' field without a value for this company stays Nothing. The index is sequence plus 8,
            ' so sequence 1 lands in slot 9, the first user column.
            For Each RequiredUser In empresa.GetMultiUsuarioCamposEmpresaMasterEmpresa(False)
                If Not RequiredUser.GetSingleUsuarioCamposEmpresaMaster.EsBorradoUsuarioCamposEmpresaMaster Then
                    If RequiredUser.ValorEmpresaUsuarioCamposEmpresaMaster.Length = 0 Then
                        elem(RequiredUser.GetSingleUsuarioCamposEmpresaMaster.SecuenciaUsuarioCamposEmpresaMaster + 8) = "-"
                    Else
                        elem(RequiredUser.GetSingleUsuarioCamposEmpresaMaster.SecuenciaUsuarioCamposEmpresaMaster + 8) = RequiredUser.ValorEmpresaUsuarioCamposEmpresaMaster
                    End If
                End If
            Next

            ' The active flag and the notes occupy the last two slots because they are the last
            ' two data source columns.
            elem(iNumCol - 2) = ObtenerBooleanComoString(empresa.EsActivoEmpresa)

            If empresa.TestCurrentFieldValueForNull(EmpresaFieldIndex.NotasEmpresa) Or _
                empresa.NotasEmpresa.Length = 0 Then
                elem(iNumCol - 1) = "-"
            Else
                elem(iNumCol - 1) = empresa.NotasEmpresa
            End If
            CType(_grdEmpresas.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Add(elem)
            ' The row just added is taken as the last grid row. Its Tag then holds the entity read
            ' by LlevarTexto, the tool handlers and the activation handlers.
            rowNueva = _grdEmpresas.Rows(_grdEmpresas.Rows.Count - 1)

            ' Cell tags hold the raw date and integers next to their text display.
            rowNueva.Tag = empresa
            rowNueva.Cells(COL_FechaInicialPeriodo).Tag = empresa.FechaPeriodoInicialEmpresa
            rowNueva.Cells(COL_PeriodosHistoricos).Tag = empresa.PeriodosHistoricosEmpresa
            rowNueva.Cells(COL_PeriodosEnEstudio).Tag = empresa.PeriodosEnEstudioEmpresa
            ' The matching row is only recorded here; it is activated after the sort is refreshed.
            If empresa.Idempresa = iActivoItemID Then
                rowEmpresa = rowNueva
            End If
        Next
        _grdEmpresas.EndUpdate()



        '------- UNSORT PARCHE DEL GRID
#Region " PARCHE PARA ACTUALIZAR EL ORDEN EN EL GRID YA QUE INFRAGISTICS NO LO HACE UPDATE "
        ' Clearing and restoring the first sorted column's indicator makes the grid sort the
        ' reloaded rows again. Only the first sorted column is toggled.
        If _grdEmpresas.DisplayLayout.Bands(0).SortedColumns.Count > 0 Then
            col = _grdEmpresas.DisplayLayout.Bands(0).SortedColumns(0)
            ind = _grdEmpresas.DisplayLayout.Bands(0).SortedColumns(0).SortIndicator
            col.SortIndicator = SortIndicator.None
            col.SortIndicator = ind
        End If
#End Region

        '------- Puesta del activo a la empresas
        If Not rowEmpresa Is Nothing Then
            ' Setting ActiveRow raises the activation events, so the row is recoloured. The tool
            ' refresh those events trigger is skipped while IsLoading is True, which is why the
            ' tools are refreshed explicitly below.
            _grdEmpresas.ActiveRow = rowEmpresa
        Else
            '------- poner el activo en el grid 
            If _grdEmpresas.Rows.Count > 0 Then
                ' With no match, for example after deleting the active company, the first row
                ' becomes active. An empty grid gets no active row.
                _grdEmpresas.ActiveRow = _grdEmpresas.Rows(0)
            End If
        End If

        ' IsLoading is cleared before the explicit tool refresh, which would otherwise exit at
        ' once.
        Me.IsLoading = False
        ActualizarHabilitacionYTooltipsParaHerramientas()
        Me.Invalidate()

    End Sub

#Region " Validar Aplicacion "

    ''' <summary>
    ''' Returns True only when system info values 5 and 4 are both non-empty and the comparison
    ''' succeeds. DcrCV derives a date from value 5, then EcrCV is given value 4,
    ''' SistemaPreferencias.FX and that date, and its output must equal value 5. Any missing value
    ''' gives False.
    ''' </summary>
    Private Function GTValidarAplicacion() As Boolean

        Dim bValido As Boolean = True
        Dim dtFechaInstalllActual As Date
        Dim strEncriptadoActual As String
        Dim strFechaInstalllOriginal As String
        Dim strClaveSeguridadActual As String = String.Empty
        Dim strClaveSeguridadOriginal As String = String.Empty

        strFechaInstalllOriginal = String.Empty
        strEncriptadoActual = String.Empty
        dtFechaInstalllActual = Nothing

        ' Prioridad DB
        strFechaInstalllOriginal = ObtenerValorInfoSistema(5)
        strClaveSeguridadOriginal = ObtenerValorInfoSistema(4)

        ' An empty value 5 gives False at once; otherwise value 4 must also be non-empty before
        ' the comparison runs.
        If strFechaInstalllOriginal.Length > 0 Then
            '-------- Validar la aplicacion
            If strFechaInstalllOriginal.Length = 0 Or _
              strClaveSeguridadOriginal.Length = 0 Then
                bValido = False
            Else
                strClaveSeguridadActual = SistemaPreferencias.FX
                RalvoNia.Lccre.DcrCV(strFechaInstalllOriginal, dtFechaInstalllActual)
                RalvoNia.Lccre.EcrCV(strClaveSeguridadOriginal, strClaveSeguridadActual, dtFechaInstalllActual, strEncriptadoActual)
                If Not (strEncriptadoActual = strFechaInstalllOriginal) Then
                    bValido = False
                Else
                    bValido = True
                End If
            End If
        Else
            bValido = False
        End If

        Return bValido

    End Function
    ''' <summary>
    ''' Reads InfoSistema rows by id. It returns the value when exactly one row matches, and an
    ''' empty string for none or several.
    ''' </summary>
    Private Function ObtenerValorInfoSistema(ByVal iIdInfoSistema As Integer) As String

        Dim collInfoSist As InfoSistemaCollection = Nothing
        Dim filtroInfoSist As IPredicateExpression = Nothing

        filtroInfoSist = New PredicateExpression()
        filtroInfoSist.Add(New FieldCompareValuePredicate(InfoSistemaFields.IdinfoSistema, ComparisonOperator.Equal, iIdInfoSistema))

        collInfoSist = New InfoSistemaCollection
        collInfoSist.GetMulti(filtroInfoSist)

        If collInfoSist.Count = 1 Then
            Return collInfoSist(0).ValorInfoSistema
        Else
            Return String.Empty
        End If

    End Function

#End Region

#Region " Parametro de empresas "

    ''' <summary>
    ''' Builds the parametrization column text. Each set bit of ParametrizacionEmpresa that has a
    ''' label adds that label in brackets, joined by commas; when no labelled bit is set, the result
    ''' is a dash.
    ''' </summary>
    Public Function ObtenerEmpresaParametrosAsString(ByVal empresa As EmpresaEntity) As String

        Dim dicParametros As SortedDictionary(Of String, Integer)
        Dim strMsjResultado As String = String.Empty
        Dim key As String = String.Empty

        ' A SortedDictionary orders the labels by their localized text, not by bit value, so the
        ' listed order follows the language. Two identical texts would make Add throw.
        dicParametros = New SortedDictionary(Of String, Integer)

        dicParametros.Add(TomarTexto(32603), 1)
        dicParametros.Add(TomarTexto(32604), 2)
        dicParametros.Add(TomarTexto(32605), 4)
        dicParametros.Add(TomarTexto(32606), 8)
        dicParametros.Add(TomarTexto(32607), 16)
        dicParametros.Add(TomarTexto(32608), 32)
        dicParametros.Add(TomarTexto(32609), 64)
        ' The values jump from 64 to 256, so a set bit 128, or any bit above 65536, adds no label.
        dicParametros.Add(TomarTexto(32610), 256)
        dicParametros.Add(TomarTexto(32611), 512)
        dicParametros.Add(TomarTexto(32612), 1024)
        dicParametros.Add(TomarTexto(32613), 2048)
        dicParametros.Add(TomarTexto(32614), 4096)
        dicParametros.Add(TomarTexto(32615), 8192)
        dicParametros.Add(TomarTexto(32616), 16384)
        dicParametros.Add(TomarTexto(32617), 32768)
        dicParametros.Add(TomarTexto(32618), 65536)

        strMsjResultado = String.Empty

        For Each key In dicParametros.Keys
            ' Example: a value of 5 has bits 1 and 4 set, so the text lists the labels for 1 and 4
            ' as [a], [b] in label order.
            If (empresa.ParametrizacionEmpresa And dicParametros(key)) <> 0 Then
                If strMsjResultado.Length = 0 Then
                    strMsjResultado = "[" & key & "]"
                Else
                    strMsjResultado = strMsjResultado & ", " & "[" & key & "]"
                End If
            End If
        Next

        If strMsjResultado.Length = 0 Then
            strMsjResultado = "-"
        End If

        ObtenerEmpresaParametrosAsString = strMsjResultado

    End Function

#End Region

#End Region


End Class
