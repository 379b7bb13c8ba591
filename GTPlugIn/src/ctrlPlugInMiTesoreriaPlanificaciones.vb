' Builds the treasury planning screen: a plug-in control that lists a company's plans in an
' Infragistics grid and runs add, search, edit, view, delete, log-view and show-deleted actions
' from its toolbar. Data comes from SoportePlanificaciones into
' ActualizarDataDelGridPlanificaciones, which rebuilds every row, keeps the PlanEntity in row.Tag
' and typed sort keys in cell Tags. LlevarTexto and LlevarEstiloTexto then re-apply translated
' texts and icons on top of those rows. The broadcast notifications registered in InicializarCDS
' decide which of these refreshes run. Add, search, edit, view, delete and log actions each open
' one child form held in _frmActualPantalla, and _FormClosed dispatches on _actualPantallaAccion
' to apply the result, while deletion itself runs on a worker thread behind a modal wait form
' inside one transaction.
Imports System.Data
Imports System.Collections.Generic

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Shared

Imports RalvoNia
Imports AlroVio
Imports MitaVo
Imports DorraVik
Imports ElviLin
Imports GTAccesoCapaDatosSoporte
Imports CysaTo
Imports CysaTo.EntityClasses
Imports CysaTo.CollectionClasses
Imports CysaTo.HelperClasses
Imports GTAyudaDeIconos
Imports GTReportes
Imports TelsaTra
''' <summary>
''' The toolbar key list, the CDS calls, IsLoading, EsInicializar, EsEnModoBuscar,
''' PlugInPantallaAbierta and the Permite* flags used below are shared plug-in state, read and
''' written by several methods of this class, so a change to one method's use of them affects the
''' others.
''' </summary>
Public Class ctrlPlugInMiTesoreriaPlanificaciones
    Inherits ctrlPlugInBase

#Region " Herramientas "

    ''' <summary>
    ''' Toolbar tool keys; HerramientaActivada compares the activated tool's name against these, so
    ''' each value must equal the key of a tool in the plug-in toolbar.
    ''' </summary>
    Private Const HER_PlanificacionesAgregar As String = "btnPlanificacionesAgregar"
    Private Const HER_PlanificacionesBuscar As String = "btnPlanificacionesBuscar"
    Private Const HER_PlanificacionesEditar As String = "btnPlanificacionesEditar"
    Private Const HER_PlanificacionesEliminar As String = "btnPlanificacionesEliminar"
    Private Const HER_PlanificacionesVisualizar As String = "btnPlanificacionesVisualizar"
    Private Const HER_PlanificacionesVisualizarLogs As String = "btnPlanificacionesVisualizarLogs"
    Private Const HER_PlanificacionesMostrarEliminados As String = "btnPlanificacionesMostrarEliminados"
    ''' <summary>
    ''' The cancel-search action is keyed on the tool named btnHiddenTop, and HerramientaActivada
    ''' maps it to CancelarModoBuscar.
    ''' </summary>
    Private Const HER_PlanificacionesCancelarBuscar As String = "btnHiddenTop"

#End Region

#Region " Textos "

    ''' <summary>
    ''' Ids de los textos de esta pantalla para TomarTexto / TomarTextoConArgs. Los textos que otras
    ''' pantallas ya muestran llevan su mismo numero (encabezado del menu 4202, herramientas 14000-14003,
    ''' columnas 12xxx, "indefinido" 17005, las frecuencias del catalogo 9016x); los propios de las
    ''' planificaciones van en el rango 57xxx, como los de clientes en 24xxx/25xxx.
    ''' </summary>
    Private Enum enIdiomaConstantesTextosEnum As Integer
        txtPlanificaciones = 4202
        txtMsgBoxBtn1SinPantallaAbierta = 14000
        txtMsgBoxBtn1SinItemsEnLaGrilla = 14001
        txtMsgBoxBtn1SinItemActivoEnGrilla = 14002
        txtMsgBoxBtn1MarcadoParaEliminar = 14003
        txtItems = 12000
        txtFechaInicial = 12010
        txtFechaUltimo = 12011
        txtNotas = 12014
        txtCliente = 12021
        ''' <summary>
        ''' txtTipo and txtTipoDeApunte share id 12023, so the column chooser label and the type
        ''' column tooltip resolve to the same text.
        ''' </summary>
        txtTipo = 12023
        txtTipoDeApunte = 12023
        txtConcepto = 12024
        txtSaldo = 12026
        txtNumeroDeFactura = 12027
        mensIndefinido = 17005
        ''' <summary>
        ''' Frequency labels for the plan-type column; both LlevarTexto and
        ''' ActualizarDataDelGridPlanificaciones choose among them by IdplanFrecuenciaTipo, so the
        ''' two places must stay in step.
        ''' </summary>
        txtPlanificarCadaSemana = 90162
        txtPlanificarCadaQuincena = 90163
        txtPlanificarCadaMes = 90164
        txtPlanificarCadaBimestre = 90165
        txtPlanificarCadaTrimestre = 90166
        txtPlanificarCadaAño = 90168
        ''' <summary>
        ''' These three ids are not looked up on this screen; their numbers are embedded inside
        ''' change-log messages, e.g. 57000 becomes ##**57000**##.
        ''' </summary>
        txtMensLogEliminadaPlanificacion = 57000
        txtMensLogEliminadoItemApunte = 57001
        txtMensLogEliminadoItemApunteSinConf = 57002
        txtMsgEsperaEliminando = 57003
        lngItem = 57004
        txtSinPlanificar = 57005
        txtPlanificarCadaCatorcena = 57006
        txtPlanificarLosPrimerosXDiasDelMes = 57007
        txtPlanificarPrimerDiaDelMes = 57008
        txtPlanificacionTieneIngreso = 57009
        txtAgregarNuevaPlanificacion = 57200
        txtBuscarPlanificaciones = 57201
        txtEditarPlanificacion = 57202
        txtEliminarPlanificacion = 57203
        txtVisualizarPlanificacion = 57204
        txtVisualizarLogs = 57205
        txtOcultarItemsEliminados = 57206
        txtMostrarItemsEliminados = 57207
        txtEntidad = 57400
        txtEntidadCliProv = 57401
        txtConceptoApunte = 57402
        txtTipoDePlanificacion = 57403
        toolTipTipoDePlan = 57404
        toolTipCliProv = 57405
        toolTipSaldo = 57406
        toolTipFactura = 57407
        txtNumeroDeApuntes = 57408
        txtApuntesNroAbrev = 57409
        txtPorcentajeAplicaPlanificado = 57410
        toolTipPorcAplicaPlanificado = 57411
        toolTipNotasPlanificacion = 57412
        toolTipItemsPlanificaciones = 57413
        ''' <summary>
        ''' Deletion message texts: 57602 is the first prompt, 57601 the second modal confirmation,
        ''' and 57600 reports a worker-thread failure with the plan concept and the error appended.
        ''' </summary>
        txtMsgBoxMsg0SeProdujoUnErrorEliminandoElPlan = 57600
        txtMsgBoxMsg1RealmenteDeseaEliminarElPlan = 57601
        txtMsgBoxMsg2SeIntentaEliminarElPlan = 57602
    End Enum

#End Region

#Region " Declaraciones "

    ''' <summary>
    ''' The only grid on the screen; created by GridSkinPlugIn in InicializarGrids and bound to a
    ''' new UltraDataSource in InicializarGridColumnasPlanificaciones.
    ''' </summary>
    Private _grdPlanificaciones As UltraGrid = Nothing
    ''' <summary>
    ''' Column chooser for the grid; it gets a localized label per column in LlevarTexto and is
    ''' replaced in InicializarGridColumnasPlanificaciones after InicializarGrids has already
    ''' created one.
    ''' </summary>
    Private _selectorColumnaPlanificaciones As SelectorColumna = Nothing

    ''' <summary>
    ''' Column keys; they must match the UltraDataSource columns, whose add order fixes the index
    ''' each value takes in the per-row data array (TipoApunte at 0 through EsBorrado at 12).
    ''' </summary>
    Private Const COL_TipoApunte As String = "colTipoApunte"
    Private Const COL_Entidad As String = "colEntidad"
    Private Const COL_ClienteProveedor As String = "colClienteProveedor"
    Private Const Col_TipoDePlan As String = "colTipoDePlan"
    Private Const COL_Concepto As String = "colConcepto"
    Private Const COL_FechaInicial As String = "colFechaInicial"
    Private Const COL_FechaUltimo As String = "colFechaUltimo"
    Private Const COL_Saldo As String = "colSaldo"
    Private Const COL_NroFactura As String = "colFactura"
    Private Const COL_NroApuntes As String = "colNroApuntes"
    Private Const COL_Porcentaje As String = "colPorcentaje"
    Private Const COL_Notas As String = "colNotas"
    Private Const COL_EsBorrado As String = "colEsBorrado"

    ''' <summary>
    ''' Background painter handed to the base through ControlBackgroundPaint.
    ''' </summary>
    Private _fondoDeControl As BackgroundSkinPlugIn = Nothing

    ''' <summary>
    ''' Mirror of the show-deleted state button; it is passed to every plan query so deleted plans
    ''' are included or left out, and it picks that button's tooltip text.
    ''' </summary>
    Private _bMostrarEliminadosChecked As Boolean = False
    ''' <summary>
    ''' Row whose cells were last recolored as selected; _gridBeforeRowActivate resets its colors
    ''' before coloring the new row, so it must point at the recolored row or be Nothing.
    ''' </summary>
    Private _rowUltimoActivo As UltraGridRow = Nothing

    ''' <summary>
    ''' Only one child form is tracked at a time: each Manejar* opener overwrites it, and
    ''' _FormClosed disposes it and sets it back to Nothing.
    ''' </summary>
    Private _frmActualPantalla As Form = Nothing
    ''' <summary>
    ''' Tells _FormClosed which result handling the closed child form needs; Nada is only the
    ''' starting value.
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
    Private _actualPantallaAccion As enActualPantallaAccion = enActualPantallaAccion.Nada
    ''' <summary>
    ''' Last accepted search criteria, passed into the search form and used by
    ''' ObtenerPlanificacionesBusqueda while EsEnModoBuscar is set.
    ''' </summary>
    Private _dicCriterioBusqueda As Dictionary(Of enDBCriterioBusquedaPlanificacion, Object) = Nothing

#End Region

#Region " Constructor "

    ''' <summary>
    ''' Builds the control in a fixed order: tool keys, background, header images and CDS
    ''' subscriptions first, then the grid and its columns, then the grid event handlers.
    ''' EsInicializar is set last, and _gridBeforeRowActivate does nothing until it is true, so row
    ''' activations during construction leave cell colors alone.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.Dock = DockStyle.Fill

        ' Starts as an empty dictionary, so the first search form receives a dictionary and not
        ' Nothing.
        _dicCriterioBusqueda = New Dictionary(Of enDBCriterioBusquedaPlanificacion, Object)

        InicializarHerramientas()
        InicializarFondoDeControl()
        InicializarTitulos()
        InicializarCDS()

        ' InicializarGrids must run before InicializarEventosDeControles because the handlers are
        ' attached to the grid it creates.
        Me.InicializarGrids()
        Me.InicializarControles()
        Me.InicializarEventosDeControles()

        Me.EsInicializar = True
    End Sub

#End Region

#Region " Inicializaciones "

    ''' <summary>
    ''' Registers all eight tool keys this plug-in handles in the base toolbar key list.
    ''' </summary>
    Private Sub InicializarHerramientas()
        Me._lsToolbarElementKey.Add(HER_PlanificacionesAgregar)
        Me._lsToolbarElementKey.Add(HER_PlanificacionesBuscar)
        Me._lsToolbarElementKey.Add(HER_PlanificacionesEditar)
        Me._lsToolbarElementKey.Add(HER_PlanificacionesEliminar)
        Me._lsToolbarElementKey.Add(HER_PlanificacionesMostrarEliminados)
        Me._lsToolbarElementKey.Add(HER_PlanificacionesVisualizar)
        Me._lsToolbarElementKey.Add(HER_PlanificacionesVisualizarLogs)
        Me._lsToolbarElementKey.Add(HER_PlanificacionesCancelarBuscar)
    End Sub

    ''' <summary>
    ''' Creates the background painter sized to the control and hands it to the base for painting.
    ''' </summary>
    Private Sub InicializarFondoDeControl()
        Me._fondoDeControl = New BackgroundSkinPlugIn
        Me._fondoDeControl.BackgroundDefineBox(True, Me.Size, 0, -1, 0, -1)
        Me.ControlBackgroundPaint = _fondoDeControl
    End Sub

    Private Sub InicializarTitulos()
        Me.HeaderImageLarge = My.Resources.Planificacion_48x48
        Me.HeaderImageSmall = My.Resources.Planificacion_16x16
    End Sub

    ''' <summary>
    ''' Subscribes each notification to its handler. User and company changes share one handler, as
    ''' do entity and concept changes; each handler picks a full reload, a reload that keeps the
    ''' active row, a text refresh, a style refresh or only a toolbar refresh.
    ''' </summary>
    Private Sub InicializarCDS()
        Me.AgregarCDS(enCDS.Idioma, AddressOf _CDS_ActIdioma)
        Me.AgregarCDS(enCDS.UsuarioConectado, AddressOf _CDS_ActUsuarioConectado_ActEmpresaCambiar)
        Me.AgregarCDS(enCDS.EmpresaSeleccionada, AddressOf _CDS_ActUsuarioConectado_ActEmpresaCambiar)
        Me.AgregarCDS(enCDS.PlugInPantallaAbierta, AddressOf _CDS_ActPlugInPantallaAbierta)
        Me.AgregarCDS(enCDS.LlevarGrids, AddressOf _CDS_LlevarGrids)

        Me.AgregarCDS(enCDS.ModPlanificaciones, AddressOf _CDS_ModPlanificaciones)
        Me.AgregarCDS(enCDS.ModUsuarioActPermisos, AddressOf _CDS_ModUsuarioActPermisos)
        Me.AgregarCDS(enCDS.ModPresentacionMoneda, AddressOf _CDS_ModPresentacionMoneda)
        Me.AgregarCDS(enCDS.ModUsuarioActPresentacionVisual, AddressOf _CDS_ModUsuarioActPresentacionVisual)

        Me.AgregarCDS(enCDS.ModPeriodos, AddressOf _CDS_ModPeriodos)
        Me.AgregarCDS(enCDS.ModEntidades, AddressOf _CDS_ModEntidades_ModConceptos)
        Me.AgregarCDS(enCDS.ModConceptos, AddressOf _CDS_ModEntidades_ModConceptos)
    End Sub

    ''' <summary>
    ''' Creates the skinned grid and clears the active-row text color override, leaving the active
    ''' row's text color to the per-cell colors set in _gridBeforeRowActivate; then builds the
    ''' columns and registers the grid with AgregarGridWatch.
    ''' </summary>
    Private Sub InicializarGrids()
        Me._grdPlanificaciones = GridSkinPlugIn.GridSkinNormal(Me.Controls, Me.Size, "grdPlanificaciones", 0, 53, 0)
        Me._grdPlanificaciones.DisplayLayout.Bands(0).Override.ActiveRowAppearance.ForeColor = Nothing

        Me._selectorColumnaPlanificaciones = New SelectorColumna(_grdPlanificaciones)

        Me.InicializarGridColumnasPlanificaciones()

        Me.AgregarGridWatch(_grdPlanificaciones)
    End Sub

    Private Sub InicializarControles()

    End Sub

    ''' <summary>
    ''' Row activation recolors cells and refreshes the toolbar; Enter, Delete and double click open
    ''' the edit, view or delete flows under the same Permite* flags the toolbar computes.
    ''' </summary>
    Private Sub InicializarEventosDeControles()
        AddHandler Me._grdPlanificaciones.BeforeRowActivate, New RowEventHandler(AddressOf Me._gridBeforeRowActivate)
        AddHandler Me._grdPlanificaciones.AfterRowActivate, New EventHandler(AddressOf Me._gridAfterRowActivate)
        AddHandler Me._grdPlanificaciones.KeyDown, New KeyEventHandler(AddressOf Me._gridKeyDown)
        AddHandler Me._grdPlanificaciones.DoubleClickRow, New DoubleClickRowEventHandler(AddressOf Me._gridDoubleClickRow)
    End Sub

#End Region

#Region " Métodos internos de la iterfaz gráfica "

#Region " Iterfaz gráfica de uuario "

    ''' <summary>
    ''' Re-applies every language-dependent text: header captions and tooltips, chooser labels, and
    ''' the cell texts stored as translated strings when rows were loaded (plan frequency,
    ''' indefinite end date, deleted flag). It reads each row's PlanEntity from row.Tag, so it must
    ''' run after the grid is filled; on an empty grid only headers and labels change.
    ''' </summary>
    Private Sub LlevarTexto()
        Dim row As UltraGridRow = Nothing
        Dim Plan As PlanEntity = Nothing
        Dim iTipoDePlan As Integer = -1

        Me.HeaderName = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtPlanificaciones)

        ' The type and entity columns show only an icon as header, so their caption stays empty
        ' and the translated text goes into the tooltip.
        DirectCast(Me._grdPlanificaciones.DisplayLayout.Bands(0).Columns(COL_TipoApunte).Header, HeaderBase).Caption = String.Empty
        DirectCast(Me._grdPlanificaciones.DisplayLayout.Bands(0).Columns(COL_TipoApunte).Header, HeaderBase).ToolTipText = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtTipoDeApunte)
        DirectCast(Me._grdPlanificaciones.DisplayLayout.Bands(0).Columns(COL_Entidad).Header, HeaderBase).Caption = String.Empty
        DirectCast(Me._grdPlanificaciones.DisplayLayout.Bands(0).Columns(COL_Entidad).Header, HeaderBase).ToolTipText = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtEntidadCliProv)
        DirectCast(Me._grdPlanificaciones.DisplayLayout.Bands(0).Columns(Col_TipoDePlan).Header, HeaderBase).Caption = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtTipoDePlanificacion)
        DirectCast(Me._grdPlanificaciones.DisplayLayout.Bands(0).Columns(Col_TipoDePlan).Header, HeaderBase).ToolTipText = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.toolTipTipoDePlan)
        DirectCast(Me._grdPlanificaciones.DisplayLayout.Bands(0).Columns(COL_ClienteProveedor).Header, HeaderBase).Caption = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtCliente)
        DirectCast(Me._grdPlanificaciones.DisplayLayout.Bands(0).Columns(COL_ClienteProveedor).Header, HeaderBase).ToolTipText = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.toolTipCliProv)
        DirectCast(Me._grdPlanificaciones.DisplayLayout.Bands(0).Columns(COL_Concepto).Header, HeaderBase).Caption = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtConcepto)
        DirectCast(Me._grdPlanificaciones.DisplayLayout.Bands(0).Columns(COL_Concepto).Header, HeaderBase).ToolTipText = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtConceptoApunte)
        DirectCast(Me._grdPlanificaciones.DisplayLayout.Bands(0).Columns(COL_FechaInicial).Header, HeaderBase).Caption = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtFechaInicial)
        DirectCast(Me._grdPlanificaciones.DisplayLayout.Bands(0).Columns(COL_FechaInicial).Header, HeaderBase).ToolTipText = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtFechaInicial)
        DirectCast(Me._grdPlanificaciones.DisplayLayout.Bands(0).Columns(COL_FechaUltimo).Header, HeaderBase).Caption = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtFechaUltimo)
        DirectCast(Me._grdPlanificaciones.DisplayLayout.Bands(0).Columns(COL_FechaUltimo).Header, HeaderBase).ToolTipText = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtFechaUltimo)
        DirectCast(Me._grdPlanificaciones.DisplayLayout.Bands(0).Columns(COL_Saldo).Header, HeaderBase).Caption = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtSaldo)
        DirectCast(Me._grdPlanificaciones.DisplayLayout.Bands(0).Columns(COL_Saldo).Header, HeaderBase).ToolTipText = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.toolTipSaldo)
        DirectCast(Me._grdPlanificaciones.DisplayLayout.Bands(0).Columns(COL_NroFactura).Header, HeaderBase).Caption = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtNumeroDeFactura)
        DirectCast(Me._grdPlanificaciones.DisplayLayout.Bands(0).Columns(COL_NroFactura).Header, HeaderBase).ToolTipText = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.toolTipFactura)
        DirectCast(Me._grdPlanificaciones.DisplayLayout.Bands(0).Columns(COL_NroApuntes).Header, HeaderBase).Caption = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtNumeroDeApuntes)
        DirectCast(Me._grdPlanificaciones.DisplayLayout.Bands(0).Columns(COL_NroApuntes).Header, HeaderBase).ToolTipText = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtApuntesNroAbrev)
        ' The percentage header caption is a literal % sign; only its tooltip is translated.
        DirectCast(Me._grdPlanificaciones.DisplayLayout.Bands(0).Columns(COL_Porcentaje).Header, HeaderBase).Caption = "%"
        DirectCast(Me._grdPlanificaciones.DisplayLayout.Bands(0).Columns(COL_Porcentaje).Header, HeaderBase).ToolTipText = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.toolTipPorcAplicaPlanificado)
        DirectCast(Me._grdPlanificaciones.DisplayLayout.Bands(0).Columns(COL_Notas).Header, HeaderBase).Caption = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtNotas)
        DirectCast(Me._grdPlanificaciones.DisplayLayout.Bands(0).Columns(COL_Notas).Header, HeaderBase).ToolTipText = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.toolTipNotasPlanificacion)
        DirectCast(Me._grdPlanificaciones.DisplayLayout.Bands(0).Columns(COL_EsBorrado).Header, HeaderBase).Caption = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtItems)
        DirectCast(Me._grdPlanificaciones.DisplayLayout.Bands(0).Columns(COL_EsBorrado).Header, HeaderBase).ToolTipText = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.toolTipItemsPlanificaciones)

        ' Chooser labels; EsBorrado gets none because its visibility follows the show-deleted
        ' button rather than the chooser.
        Me._selectorColumnaPlanificaciones.LlevatTexto(COL_TipoApunte, SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtTipo))
        Me._selectorColumnaPlanificaciones.LlevatTexto(COL_Entidad, SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtEntidad))
        Me._selectorColumnaPlanificaciones.LlevatTexto(Col_TipoDePlan, SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtTipoDePlanificacion))
        Me._selectorColumnaPlanificaciones.LlevatTexto(COL_ClienteProveedor, SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtCliente))
        Me._selectorColumnaPlanificaciones.LlevatTexto(COL_Concepto, SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtConcepto))
        Me._selectorColumnaPlanificaciones.LlevatTexto(COL_FechaInicial, SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtFechaInicial))
        Me._selectorColumnaPlanificaciones.LlevatTexto(COL_FechaUltimo, SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtFechaUltimo))
        Me._selectorColumnaPlanificaciones.LlevatTexto(COL_Saldo, SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtSaldo))
        Me._selectorColumnaPlanificaciones.LlevatTexto(COL_NroFactura, SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtNumeroDeFactura))
        Me._selectorColumnaPlanificaciones.LlevatTexto(COL_NroApuntes, SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtNumeroDeApuntes))
        Me._selectorColumnaPlanificaciones.LlevatTexto(COL_Porcentaje, SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtPorcentajeAplicaPlanificado))
        Me._selectorColumnaPlanificaciones.LlevatTexto(COL_Notas, SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtNotas))

        ' Per-row text refresh; the cell Tags holding sort keys are not touched, so sorting is
        ' unaffected by a language change.
        For Each row In Me._grdPlanificaciones.Rows
            Plan = CType(row.Tag, PlanEntity)

            ' The type cell's Tag holds the icon id set while loading, compared here with
            ' enumApunteTipo values to pick the tooltip.
            Select Case CType(row.Cells(COL_TipoApunte).Tag, Integer)
                Case enumApunteTipo.Gasto
                    row.Cells(COL_TipoApunte).ToolTipText = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtPlanificacionTieneIngreso)
                Case enumApunteTipo.Ingreso
                    row.Cells(COL_TipoApunte).ToolTipText = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtPlanificacionTieneIngreso)
            End Select

            ' The entity tooltip is the destination entity's name, read from the plan in row.Tag
            ' rather than from the cell.
            row.Cells(COL_Entidad).ToolTipText = CType(row.Tag, PlanEntity).EntidadDestino.NombreEntidad

            ' Same selection as in ActualizarDataDelGridPlanificaciones, so a language change
            ' shows the same label a reload would.
            Select Case Plan.IdplanFrecuenciaTipo
                Case enDBPlanFrecuenciaTipo.Ninguno
                    row.Cells(Col_TipoDePlan).Value = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtSinPlanificar)
                Case enDBPlanFrecuenciaTipo.Anual
                    row.Cells(Col_TipoDePlan).Value = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtPlanificarCadaAño)
                Case enDBPlanFrecuenciaTipo.Mensual
                    row.Cells(Col_TipoDePlan).Value = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtPlanificarCadaMes)
                Case enDBPlanFrecuenciaTipo.Trimestral
                    row.Cells(Col_TipoDePlan).Value = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtPlanificarCadaTrimestre)
                Case enDBPlanFrecuenciaTipo.Bimestral
                    row.Cells(Col_TipoDePlan).Value = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtPlanificarCadaBimestre)
                Case enDBPlanFrecuenciaTipo.RangoDeDias
                    ' For a day-range plan InformacionAdicionalPlan holds the day count: 5 gives
                    ' the "first X days" text with "5", while 1 or less gives the first-day text
                    ' with that number.
                    iTipoDePlan = CType(Plan.InformacionAdicionalPlan, Integer)
                    If iTipoDePlan > 1 Then
                        row.Cells(Col_TipoDePlan).Value = SoporteDeIdiomas.TomarTextoConArgs(enIdiomaConstantesTextosEnum.txtPlanificarLosPrimerosXDiasDelMes, iTipoDePlan.ToString)
                    Else
                        row.Cells(Col_TipoDePlan).Value = SoporteDeIdiomas.TomarTextoConArgs(enIdiomaConstantesTextosEnum.txtPlanificarPrimerDiaDelMes, iTipoDePlan.ToString)
                    End If
                Case enDBPlanFrecuenciaTipo.Semanal
                    row.Cells(Col_TipoDePlan).Value = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtPlanificarCadaSemana)
                Case enDBPlanFrecuenciaTipo.Quincenal
                    row.Cells(Col_TipoDePlan).Value = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtPlanificarCadaQuincena)
                Case enDBPlanFrecuenciaTipo.Quincenal
                    row.Cells(Col_TipoDePlan).Value = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtPlanificarCadaCatorcena)
            End Select

            ' Indefinite plans show the translated "indefinite" text instead of a last date; their
            ' last-date Tag stays at 1900-01-01 for sorting.
            If Plan.PeriodicosIndefinidosPlan Then
                row.Cells(COL_FechaUltimo).Value = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.mensIndefinido)
            End If

            ' The deleted flag is rendered again through AyudaGeneral.ObtenerBooleanComoString,
            ' the same call used when loading.
            row.Cells(COL_EsBorrado).Value = AyudaGeneral.ObtenerBooleanComoString(Plan.EsBorradoPlan)
        Next

        'Columns sort regards texts changes

        If Me._grdPlanificaciones.DisplayLayout.Bands(0).SortedColumns.Count > 0 Then
            ' Turning the first sorted column's indicator off and back on makes the grid sort
            ' again with the refreshed cell values; only the first sorted column is re-applied.
            Dim columnaOrdenada As UltraGridColumn = Me._grdPlanificaciones.DisplayLayout.Bands(0).SortedColumns(0)
            Dim indicadorOrden As SortIndicator = Me._grdPlanificaciones.DisplayLayout.Bands(0).SortedColumns(0).SortIndicator
            columnaOrdenada.SortIndicator = SortIndicator.None
            columnaOrdenada.SortIndicator = indicadorOrden
        End If
    End Sub

    ''' <summary>
    ''' Applies row-height dependent styling: grid row height, icon columns made square to the
    ''' header height, and header and cell icons rebuilt at the user's row height.
    ''' </summary>
    Private Sub LlevarEstiloTexto()
        Dim column As UltraGridColumn = Nothing
        Dim row As UltraGridRow = Nothing
        Dim iAltura As Integer = -1

        GridSkinPlugIn.LlevarGridAltura(Me._grdPlanificaciones)

        ' With a header height of 24, both icon columns end up with MinWidth, MaxWidth and Width
        ' of 24.
        iAltura = SchemaFuente.GridAlturaCabecera

        column = Me._grdPlanificaciones.DisplayLayout.Bands(0).Columns(COL_TipoApunte)

        ' Min and Max are set in an order that keeps MinWidth not above MaxWidth at each step:
        ' when shrinking, MinWidth drops first; when growing, MaxWidth rises first.
        If column.Width > iAltura Then
            column.MinWidth = iAltura
            column.MaxWidth = iAltura
            column.Width = iAltura
        Else
            column.MaxWidth = iAltura
            column.MinWidth = iAltura
            column.Width = iAltura
        End If

        DirectCast(column.Header, HeaderBase).Appearance.Image = IconoParaGrid.ObtenerIconoParaApunteTipoCabacera(SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)

        For Each row In Me._grdPlanificaciones.Rows
            ' The icon is rebuilt from the icon id kept in the cell Tag, so the Tag set while
            ' loading must be an enIconIDTipo value.
            row.Cells(COL_TipoApunte).Value = IconoParaGrid.ObtenerIconoParaApunteTipo(CType(row.Cells(COL_TipoApunte).Tag, enIconIDTipo), SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)
        Next

        column = Me._grdPlanificaciones.DisplayLayout.Bands(0).Columns(COL_Entidad)

        If column.Width > iAltura Then
            column.MinWidth = iAltura
            column.MaxWidth = iAltura
            column.Width = iAltura
        Else
            column.MaxWidth = iAltura
            column.MinWidth = iAltura
            column.Width = iAltura
        End If

        DirectCast(column.Header, HeaderBase).Appearance.Image = IconoParaGrid.ObtenerIconoParaEntidadCabacera(SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)

        For Each row In Me._grdPlanificaciones.Rows
            ' Entity icons come from the plan's destination entity in row.Tag, because the entity
            ' cell's Tag holds the sort sequence instead.
            row.Cells(COL_Entidad).Value = IconoParaGrid.ObtenerIconoParaEntidad(DirectCast(row.Tag, PlanEntity).EntidadDestino, SistemaPreferencias.UsuarioConectado.AlturaDeLaFila, 2)
        Next

        ' Repaints the control after the column and icon changes.
        Me.Invalidate()
    End Sub

#End Region

#Region " CDS Recivo "

    ''' <summary>
    ''' Reloads keeping the active plan; the second True is passed into the Integer id parameter and
    ''' converts to -1, so the active row is taken from the current one.
    ''' </summary>
    Private Sub _CDS_LlevarGrids(ByVal data As Object)
        Me.ActualizarDataDelGridPlanificaciones(True, True)
        Me.LlevarTexto()
    End Sub

    ''' <summary>
    ''' A language change only needs LlevarTexto; icons, sizes and sort Tags do not depend on it.
    ''' </summary>
    Private Sub _CDS_ActIdioma(ByVal data As Object)
        Me.LlevarTexto()
    End Sub

    ''' <summary>
    ''' A period change reloads the whole list without keeping the active row, so the first row
    ''' becomes active, then re-applies texts, styles and toolbar state.
    ''' </summary>
    Private Sub _CDS_ModPeriodos(ByVal data As Object)
        Me.ActualizarDataDelGridPlanificaciones(False)
        Me.LlevarTexto()
        Me.LlevarEstiloTexto()
        Me.ActualizarHabilitacionYTooltipsParaHerramientas()
    End Sub

    ''' <summary>
    ''' User or company change rebuilds everything: plans are queried for the newly selected
    ''' company, and permissions may differ, hence the toolbar refresh.
    ''' </summary>
    Private Sub _CDS_ActUsuarioConectado_ActEmpresaCambiar(ByVal data As Object)
        Me.ActualizarDataDelGridPlanificaciones(False)
        Me.LlevarTexto()
        Me.LlevarEstiloTexto()
        Me.ActualizarHabilitacionYTooltipsParaHerramientas()

    End Sub

    ''' <summary>
    ''' data is taken as the plan id to reactivate; a non-negative id takes priority over the
    ''' current active row, while -1 keeps the current one.
    ''' </summary>
    Private Sub _CDS_ModPlanificaciones(ByVal data As Object)
        Me.ActualizarDataDelGridPlanificaciones(True, CInt(data))
        Me.LlevarTexto()
        Me.ActualizarHabilitacionYTooltipsParaHerramientas()
    End Sub

    ''' <summary>
    ''' Some screen opened or closed a child form; the flag feeds every Permite* check, so the
    ''' toolbar is recomputed.
    ''' </summary>
    Private Sub _CDS_ActPlugInPantallaAbierta(ByVal data As Object)
        Me.PlugInPantallaAbierta = CType(data, Boolean)
        Me.ActualizarHabilitacionYTooltipsParaHerramientas()
    End Sub

    ''' <summary>
    ''' Permissions decide tool visibility, so only the toolbar needs recomputing.
    ''' </summary>
    Private Sub _CDS_ModUsuarioActPermisos(ByVal data As Object)
        Me.ActualizarHabilitacionYTooltipsParaHerramientas()
    End Sub

    ''' <summary>
    ''' Saldo cells hold preformatted money strings, so a currency presentation change needs a
    ''' reload.
    ''' </summary>
    Private Sub _CDS_ModPresentacionMoneda(ByVal data As Object)
        Me.ActualizarDataDelGridPlanificaciones(True)
    End Sub

    ''' <summary>
    ''' Only sizes and icons depend on visual preferences.
    ''' </summary>
    Private Sub _CDS_ModUsuarioActPresentacionVisual(ByVal data As Object)
        Me.LlevarEstiloTexto()
    End Sub

    ''' <summary>
    ''' Rows show entity icons and concepts, so they are reloaded with data taken as the id to
    ''' reactivate; when data is Nothing, as in the ModConceptos notice this control sends, CInt
    ''' gives 0 and that is used as the id.
    ''' </summary>
    Private Sub _CDS_ModEntidades_ModConceptos(ByVal data As Object)
        Me.ActualizarDataDelGridPlanificaciones(True, CInt(data))
        Me.LlevarTexto()
    End Sub

#End Region

    ''' <summary>
    ''' Computes visibility, enablement, tooltip and disabled reason for each tool and stores the
    ''' Permite* flags that the keyboard and double-click handlers reuse. Each block follows one
    ''' pattern: permission decides visibility; grid rows, active row, open child form and the
    ''' deleted flag decide enablement; the first failing condition becomes the reason text.
    ''' </summary>
    Protected Overrides Sub ActualizarHabilitacionYTooltipsParaHerramientas()
        Dim bPermitir As Boolean = False
        Dim bHayItems As Boolean = False
        Dim bHayItemActivo As Boolean = False
        Dim bTieneCadenaCancelacion As Boolean = False
        Dim bEsVisualizable As Boolean = False
        Dim bEsAccesible As Boolean = False

        Dim strCadTooltip As String = String.Empty
        Dim strCadMotivoInaccesible As String = String.Empty
        Dim plan As PlanEntity
        Dim bVisibleYActivado As Boolean = False
        Dim user As UsuarioConectado = Nothing

        ' Skipped while hidden or while IsLoading is set; ActualizarDataDelGridPlanificaciones
        ' clears IsLoading and calls this once at its end, so activations during a reload do not
        ' recompute the toolbar.
        If Not Me.EsVisible Then Exit Sub
        If Me.IsLoading Then Exit Sub
        user = SistemaPreferencias.UsuarioConectado

        bHayItems = (Me._grdPlanificaciones.Rows.Count > 0)
        bHayItemActivo = Not (Me._grdPlanificaciones.ActiveRow Is Nothing)
        If bHayItemActivo Then
            ' A plan marked deleted on the active row blocks edit and delete.
            plan = CType(Me._grdPlanificaciones.ActiveRow.Tag, PlanEntity)

            bTieneCadenaCancelacion = plan.EsBorradoPlan
        End If

        ' Add needs either planning permission and is enabled only while no child form is open.
        If ((user.UsuarioTienePermisos(enDBUsuarioPermiso.AdministrarPlanificaciones) Or user.UsuarioTienePermisos(enDBUsuarioPermiso.CrearPlanificaciones))) Then
            bVisibleYActivado = True

            Me.PermiteAgregar = Not (Me.PlugInPantallaAbierta)

            strCadTooltip = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtAgregarNuevaPlanificacion)
            strCadMotivoInaccesible = String.Empty
            If Me.PlugInPantallaAbierta Then strCadMotivoInaccesible = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtMsgBoxBtn1SinPantallaAbierta)
        Else
            bVisibleYActivado = False

            Me.PermiteAgregar = False

            strCadTooltip = String.Empty
            strCadMotivoInaccesible = String.Empty

        End If
        ' Add is bound to F3; edit and view both use F2, and since view is shown only to users
        ' without AdministrarPlanificaciones while edit needs it, at most one of them is visible.
        Me.ActualizarHabilitacionYTooltipsParaHerramientas(Me.HER_PlanificacionesAgregar, bVisibleYActivado, Me.PermiteAgregar, strCadTooltip, strCadMotivoInaccesible, Shortcut.F3)

        ' Search is visible for every user, whatever the permissions.
        bVisibleYActivado = True

        ' Search is enabled when no child form is open and there are rows or search mode is
        ' already on; e.g. a search that returned zero rows still lets the user search again.
        Me.PermiteBuscar = (Not Me.PlugInPantallaAbierta) And (bHayItems Or (Me.EsEnModoBuscar))

        strCadTooltip = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtBuscarPlanificaciones)
        strCadMotivoInaccesible = String.Empty
        ' The empty-grid reason wins over the open-form reason when both apply.
        If Not (bHayItems) And Not (Me.EsEnModoBuscar) Then
            strCadMotivoInaccesible = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtMsgBoxBtn1SinItemsEnLaGrilla)
        ElseIf Me.PlugInPantallaAbierta Then
            strCadMotivoInaccesible = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtMsgBoxBtn1SinPantallaAbierta)
        End If
        Me.ActualizarHabilitacionYTooltipsParaHerramientas(Me.HER_PlanificacionesBuscar, bVisibleYActivado, Me.PermiteBuscar, strCadTooltip, strCadMotivoInaccesible, Shortcut.F5)

        If (user.UsuarioTienePermisos(enDBUsuarioPermiso.AdministrarPlanificaciones)) Then
            bVisibleYActivado = True

            ' Edit and delete need AdministrarPlanificaciones, no open child form, an active row,
            ' and that row's plan not marked deleted.
            Me.PermiteEditar = (Not Me.PlugInPantallaAbierta And bHayItems And bHayItemActivo) And Not bTieneCadenaCancelacion

            strCadTooltip = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtEditarPlanificacion)
            strCadMotivoInaccesible = String.Empty
            If Not bHayItems Then
                strCadMotivoInaccesible = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtMsgBoxBtn1SinItemsEnLaGrilla)
            ElseIf Not bHayItemActivo Then
                strCadMotivoInaccesible = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtMsgBoxBtn1SinItemActivoEnGrilla)
            ElseIf bTieneCadenaCancelacion Then
                ' The reason for a deleted row is the generic marked-for-deletion text with the
                ' localized item word as its argument.
                strCadMotivoInaccesible = SoporteDeIdiomas.TomarTextoConArgs(enIdiomaConstantesTextosEnum.txtMsgBoxBtn1MarcadoParaEliminar, SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.lngItem))
            ElseIf Me.PlugInPantallaAbierta Then
                strCadMotivoInaccesible = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtMsgBoxBtn1SinPantallaAbierta)
            End If
        Else
            bVisibleYActivado = False

            Me.PermiteEditar = False

            strCadTooltip = String.Empty
            strCadMotivoInaccesible = String.Empty

        End If
        Me.ActualizarHabilitacionYTooltipsParaHerramientas(Me.HER_PlanificacionesEditar, bVisibleYActivado, Me.PermiteEditar, strCadTooltip, strCadMotivoInaccesible, Shortcut.F2)

        If (user.UsuarioTienePermisos(enDBUsuarioPermiso.AdministrarPlanificaciones)) Then
            bVisibleYActivado = True

            Me.PermiteEliminar = (Not Me.PlugInPantallaAbierta And bHayItems And bHayItemActivo) And Not bTieneCadenaCancelacion

            strCadTooltip = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtEliminarPlanificacion)
            strCadMotivoInaccesible = String.Empty

            If Not bHayItems Then
                strCadMotivoInaccesible = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtMsgBoxBtn1SinItemsEnLaGrilla)
            ElseIf Not bHayItemActivo Then
                strCadMotivoInaccesible = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtMsgBoxBtn1SinItemActivoEnGrilla)
            ElseIf bTieneCadenaCancelacion Then
                strCadMotivoInaccesible = SoporteDeIdiomas.TomarTextoConArgs(enIdiomaConstantesTextosEnum.txtMsgBoxBtn1MarcadoParaEliminar, SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.lngItem))
            ElseIf Me.PlugInPantallaAbierta Then
                strCadMotivoInaccesible = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtMsgBoxBtn1SinPantallaAbierta)
            End If
        Else
            bVisibleYActivado = False
            Me.PermiteEliminar = False

            strCadTooltip = String.Empty
            strCadMotivoInaccesible = String.Empty

        End If
        Me.ActualizarHabilitacionYTooltipsParaHerramientas(Me.HER_PlanificacionesEliminar, bVisibleYActivado, Me.PermiteEliminar, strCadTooltip, strCadMotivoInaccesible, Shortcut.F4)

        ' View is offered only to users lacking AdministrarPlanificaciones, and it does not check
        ' the deleted flag, so such users can view deleted plans.
        If Not (user.UsuarioTienePermisos(enDBUsuarioPermiso.AdministrarPlanificaciones)) Then
            bVisibleYActivado = True

            Me.PermiteVisualizar = (Not Me.PlugInPantallaAbierta And bHayItems And bHayItemActivo)

            strCadTooltip = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtVisualizarPlanificacion)
            strCadMotivoInaccesible = String.Empty
            If Not bHayItems Then
                strCadMotivoInaccesible = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtMsgBoxBtn1SinItemsEnLaGrilla)
            ElseIf Not bHayItemActivo Then
                strCadMotivoInaccesible = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtMsgBoxBtn1SinItemActivoEnGrilla)
            ElseIf Me.PlugInPantallaAbierta Then
                strCadMotivoInaccesible = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtMsgBoxBtn1SinPantallaAbierta)
            End If
        Else
            bVisibleYActivado = False

            Me.PermiteVisualizar = False

            strCadTooltip = String.Empty
            strCadMotivoInaccesible = String.Empty

        End If
        Me.ActualizarHabilitacionYTooltipsParaHerramientas(Me.HER_PlanificacionesVisualizar, bVisibleYActivado, Me.PermiteVisualizar, strCadTooltip, strCadMotivoInaccesible, Shortcut.F2)

        ' Log viewing also needs the company setting ParametroLogsDePlanificacion, so with that
        ' setting off the tool is hidden even for users with VerLogs.
        If ((user.UsuarioTienePermisos(enDBUsuarioPermiso.VerLogs)) And (SistemaPreferencias.EmpresaSeleccionada.ParametroLogsDePlanificacion)) Then
            bVisibleYActivado = True

            Me.PermiteVisualizarLogs = (Not Me.PlugInPantallaAbierta And bHayItems And bHayItemActivo)

            strCadTooltip = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtVisualizarLogs)
            strCadMotivoInaccesible = String.Empty
            If Not bHayItems Then
                strCadMotivoInaccesible = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtMsgBoxBtn1SinItemsEnLaGrilla)
            ElseIf Not bHayItemActivo Then
                strCadMotivoInaccesible = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtMsgBoxBtn1SinItemActivoEnGrilla)
            ElseIf Me.PlugInPantallaAbierta Then
                strCadMotivoInaccesible = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtMsgBoxBtn1SinPantallaAbierta)
            End If
        Else
            bVisibleYActivado = False

            Me.PermiteVisualizarLogs = False

            strCadTooltip = String.Empty
            strCadMotivoInaccesible = String.Empty
        End If
        Me.ActualizarHabilitacionYTooltipsParaHerramientas(Me.HER_PlanificacionesVisualizarLogs, bVisibleYActivado, Me.PermiteVisualizarLogs, strCadTooltip, strCadMotivoInaccesible, Shortcut.F7)

        ' Show-deleted is enabled for anyone with either planning permission; only its tooltip
        ' follows the current checked state.
        If (user.UsuarioTienePermisos(enDBUsuarioPermiso.AdministrarPlanificaciones) Or user.UsuarioTienePermisos(enDBUsuarioPermiso.CrearPlanificaciones)) Then
            bVisibleYActivado = True

            Me.PermiteMostrarOcultar = True

            strCadMotivoInaccesible = String.Empty

            If Me._bMostrarEliminadosChecked Then
                strCadTooltip = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtOcultarItemsEliminados)
            Else
                strCadTooltip = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtMostrarItemsEliminados)
            End If

        Else
            bVisibleYActivado = False

            Me.PermiteMostrarOcultar = False

            strCadTooltip = String.Empty
            strCadMotivoInaccesible = String.Empty

        End If
        Me.ActualizarHabilitacionYTooltipsParaHerramientas(Me.HER_PlanificacionesMostrarEliminados, bVisibleYActivado, Me.PermiteMostrarOcultar, strCadTooltip, strCadMotivoInaccesible, Shortcut.F12)
    End Sub

#End Region

#Region " Control de herramientas "

    ''' <summary>
    ''' Dispatches toolbar activations by tool key; keys not listed here are ignored.
    ''' </summary>
    Protected Overrides Sub HerramientaActivada(ByVal strNombreDeHerramienta As String)
        Select Case strNombreDeHerramienta
            Case Me.HER_PlanificacionesAgregar
                ManejarPlanificacionAgregar()
            Case Me.HER_PlanificacionesBuscar
                ManejarPlanificacionBuscar()
            Case Me.HER_PlanificacionesEditar
                ManejarPlanificacionEditar()
            Case Me.HER_PlanificacionesEliminar
                ManejarPlanificacionEliminar()
            Case Me.HER_PlanificacionesMostrarEliminados
                ManejarPlanificacionMostrarEliminados()
            Case Me.HER_PlanificacionesVisualizar
                Me.ManejarPlanificacionVisualizar()
            Case Me.HER_PlanificacionesVisualizarLogs
                ManejarPlanificacionesVisualizarLogs()
            Case Me.HER_PlanificacionesCancelarBuscar
                Me.CancelarModoBuscar()
        End Select
    End Sub

    ''' <summary>
    ''' Each opener shows a non-modal child owned by this control, records the action for
    ''' _FormClosed, hooks FormClosed, and broadcasts PlugInPantallaAbierta True, which disables the
    ''' tools here until the form closes.
    ''' </summary>
    Private Sub ManejarPlanificacionAgregar()
        Me._frmActualPantalla = New frmPlanificacionAgregarEditarVisualizar
        Me._frmActualPantalla.Show(Me)
        Me._actualPantallaAccion = enActualPantallaAccion.Agregar

        AddHandler Me._frmActualPantalla.FormClosed, AddressOf Me._FormClosed

        Me._CDSEnviar(enCDS.PlugInPantallaAbierta, True, True)
    End Sub

    ''' <summary>
    ''' The search form receives the current criteria dictionary, which is Nothing after a search
    ''' has been cancelled.
    ''' </summary>
    Private Sub ManejarPlanificacionBuscar()
        Me._frmActualPantalla = New frmPlanificacionBuscar(Me._dicCriterioBusqueda)
        Me._frmActualPantalla.Show(Me)
        Me._actualPantallaAccion = enActualPantallaAccion.Buscar

        AddHandler Me._frmActualPantalla.FormClosed, AddressOf Me._FormClosed

        Me._CDSEnviar(enCDS.PlugInPantallaAbierta, True, True)
    End Sub

    ''' <summary>
    ''' Edit opens the shared add/edit/view form in Edicion mode with the active row's plan; with no
    ''' active row nothing opens and no busy broadcast is sent.
    ''' </summary>
    Private Sub ManejarPlanificacionEditar()
        If Not (Me._grdPlanificaciones.ActiveRow Is Nothing) Then
            Me._frmActualPantalla = New frmPlanificacionAgregarEditarVisualizar(IBackgroundSkinBase.enModoPantalla.Edicion, CType(Me._grdPlanificaciones.ActiveRow.Tag, CysaTo.EntityClasses.PlanEntity))
            Me._frmActualPantalla.Show(Me)
            Me._actualPantallaAccion = enActualPantallaAccion.Editar

            AddHandler Me._frmActualPantalla.FormClosed, AddressOf Me._FormClosed

            Me._CDSEnviar(enCDS.PlugInPantallaAbierta, True, True)
        End If
    End Sub

    ''' <summary>
    ''' Deletion starts with a non-modal yes/no box; the plan travels in the box's Tag, so
    ''' FormClosedEliminarPlanificacion does not depend on the grid's active row when the box
    ''' closes.
    ''' </summary>
    Private Sub ManejarPlanificacionEliminar()
        Dim plan As PlanEntity = Nothing
        Dim strMsg As String = String.Empty
        Dim bTieneLogExterno As Boolean = False

        If Not (Me._grdPlanificaciones.ActiveRow Is Nothing) Then
            plan = CType(Me._grdPlanificaciones.ActiveRow.Tag, PlanEntity)

            ' The concept is trimmed for this first prompt; the second confirmation passes it
            ' untrimmed.
            strMsg = SoporteDeIdiomas.TomarTextoConArgs(enIdiomaConstantesTextosEnum.txtMsgBoxMsg2SeIntentaEliminarElPlan, plan.ConceptoPlan.Trim)
            Me._frmActualPantalla = New frmMsgBox(SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtEliminarPlanificacion), _
                                                    strMsg, _
                                                    frmMsgBox.enMsgBoxTipo.Pregunta, _
                                                    frmMsgBox.enMsgBoxBotones.BotonesSiNo)
            Me._frmActualPantalla.Tag = plan
            Me._frmActualPantalla.Show(Me)
            Me._actualPantallaAccion = enActualPantallaAccion.Eliminar

            AddHandler Me._frmActualPantalla.FormClosed, AddressOf Me._FormClosed

            Me._CDSEnviar(enCDS.PlugInPantallaAbierta, True, True)
        End If
    End Sub

    ''' <summary>
    ''' Toggles the listing of deleted plans: the flag is read from the state button, the grid
    ''' reloaded with it, and the EsBorrado column shown only while deleted plans are listed. On any
    ''' failure the previous flag and button state are restored and the error is shown.
    ''' </summary>
    Private Sub ManejarPlanificacionMostrarEliminados()
        Dim bAnterior As Boolean = Me._bMostrarEliminadosChecked
        Me.Cursor = Cursors.WaitCursor

        Try
            ' The flag is copied from the button's Checked value rather than inverted, so it
            ' always matches what the button shows.
            Me._bMostrarEliminadosChecked = DirectCast(Me.ToolBar.Toolbars(0).Tools(Me.HER_PlanificacionesMostrarEliminados), Infragistics.Win.UltraWinToolbars.StateButtonTool).Checked

            Me.ActualizarDataDelGridPlanificaciones(True)

            Me._grdPlanificaciones.DisplayLayout.Bands(0).Columns(COL_EsBorrado).Hidden = Not (Me._bMostrarEliminadosChecked)

        Catch ex As Exception
            Me._bMostrarEliminadosChecked = bAnterior
            DirectCast(Me.ToolBar.Toolbars(0).Tools(Me.HER_PlanificacionesMostrarEliminados), Infragistics.Win.UltraWinToolbars.StateButtonTool).InitializeChecked(bAnterior)
            ' A failing reload leaves IsLoading set, because ActualizarDataDelGridPlanificaciones
            ' clears it only at its end; it is cleared here so the toolbar refresh below is not
            ' skipped.
            Me.IsLoading = False
            Me.ActualizarHabilitacionYTooltipsParaHerramientas()
            AyudaPantalla.MostrarMensajeModal(Me, SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtMostrarItemsEliminados), DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex), frmMsgBox.enMsgBoxTipo.Informacion, frmMsgBox.enMsgBoxBotones.BotonAceptar, "", "", "")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' View uses the same form in Bloqueado mode; _FormClosed has no result handling for this
    ''' action.
    ''' </summary>
    Private Sub ManejarPlanificacionVisualizar()
        If Not (Me._grdPlanificaciones.ActiveRow Is Nothing) Then
            Me._frmActualPantalla = New frmPlanificacionAgregarEditarVisualizar(IBackgroundSkinBase.enModoPantalla.Bloqueado, CType(Me._grdPlanificaciones.ActiveRow.Tag, CysaTo.EntityClasses.PlanEntity))
            Me._frmActualPantalla.Show(Me)
            Me._actualPantallaAccion = enActualPantallaAccion.Visualizar

            AddHandler Me._frmActualPantalla.FormClosed, AddressOf Me._FormClosed

            Me._CDSEnviar(enCDS.PlugInPantallaAbierta, True, True)
        End If
    End Sub

    ''' <summary>
    ''' Opens the change-log viewer for the active plan's Idplan in the Planificaciones area;
    ''' nothing is reloaded when it closes.
    ''' </summary>
    Private Sub ManejarPlanificacionesVisualizarLogs()
        If Not (Me._grdPlanificaciones.ActiveRow Is Nothing) Then
            Me._frmActualPantalla = New frmLogsVisualizar(enDBChangeLogArea.Planificaciones, CType(Me._grdPlanificaciones.ActiveRow.Tag, CysaTo.EntityClasses.PlanEntity).Idplan, True)
            Me._frmActualPantalla.Show(Me)
            Me._actualPantallaAccion = enActualPantallaAccion.VisualizarLogs

            AddHandler Me._frmActualPantalla.FormClosed, AddressOf Me._FormClosed

            Me._CDSEnviar(enCDS.PlugInPantallaAbierta, True, True)
        End If
    End Sub

    ''' <summary>
    ''' Shared close handler for every child form: unhooks itself, applies the result for add, edit,
    ''' search and delete, then disposes the form and broadcasts that no child form is open. The
    ''' result handlers read _frmActualPantalla, so disposal must stay after the Select Case.
    ''' </summary>
    Private Sub _FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)

        RemoveHandler Me._frmActualPantalla.FormClosed, AddressOf Me._FormClosed

        ' Visualizar and VisualizarLogs have no case, since they change nothing.
        Select Case Me._actualPantallaAccion
            Case enActualPantallaAccion.Agregar
                Me.FormClosedAgregarEditarPlanificacion()
            Case enActualPantallaAccion.Buscar
                Me.FormClosedBuscarPlanificacion()
            Case enActualPantallaAccion.Editar
                Me.FormClosedAgregarEditarPlanificacion()
            Case enActualPantallaAccion.Eliminar
                Me.FormClosedEliminarPlanificacion()
        End Select

        Me._frmActualPantalla.Dispose()
        Me._frmActualPantalla = Nothing

        ' Sent last, so the tools are enabled again only after the result has been applied.
        Me._CDSEnviar(enCDS.PlugInPantallaAbierta, False, True)
    End Sub

    ''' <summary>
    ''' Applies an add or edit: on Aceptar the grid is reloaded and the change broadcast to other
    ''' plug-ins; catalog additions are announced in any case.
    ''' </summary>
    Private Sub FormClosedAgregarEditarPlanificacion()
        Dim ag As frmPlanificacionAgregarEditarVisualizar = Nothing

        ag = CType(Me._frmActualPantalla, frmPlanificacionAgregarEditarVisualizar)

        If (ag.ResultadoDePantalla = enResultadoDePantalla.Aceptar) Then

            If Not (ag.Plan Is Nothing) Then
                ' A returned plan stays active after the reload even if another row was active
                ' before; with no plan returned the first row becomes active.
                Me.ActualizarDataDelGridPlanificaciones(True, ag.Plan.Idplan)
            Else
                Me.ActualizarDataDelGridPlanificaciones(False)
            End If

            ' ModPlanificaciones carries the saved plan id, or -1 when the form returned no plan,
            ' so receivers know which row to reactivate.
            Me._CDSEnviar(enCDS.ModPlanes, Nothing, True)
            If Not (ag.Plan Is Nothing) Then
                Me._CDSEnviar(enCDS.ModPlanificaciones, ag.Plan.Idplan, False)
            Else
                Me._CDSEnviar(enCDS.ModPlanificaciones, -1, False)
            End If

            ' Both the apuntes and planning log areas are announced when the form reports a log
            ' write.
            If (ag.EstaActualizadoLog) Then
                Me._CDSEnviar(enCDS.ModChangeLogs, enDBChangeLogArea.Apuntes, True)
                Me._CDSEnviar(enCDS.ModChangeLogs, enDBChangeLogArea.Planificaciones, True)
            End If
        End If

        ' These catalog notices sit outside the Aceptar check, so items created from inside the
        ' form are announced even when the plan itself was not accepted.
        If (ag.EsAgregadoConceptos) Then
            Me._CDSEnviar(enCDS.ModConceptos, Nothing, False)
        End If
        If (ag.EsAgregadoClientes) Then
            Me._CDSEnviar(enCDS.ModClientes, ag.AgregadoClienteID, False)
        End If
        If (ag.EsAgregadoProveedores) Then
            Me._CDSEnviar(enCDS.ModProveedores, ag.AgregadoProveedorID, False)
        End If
    End Sub

    ''' <summary>
    ''' On Aceptar the criteria are adopted and the grid reloaded in search mode; any other result
    ''' leaves search mode through CancelarModoBuscar, which also drops the previous criteria.
    ''' </summary>
    Private Sub FormClosedBuscarPlanificacion()
        Dim buscar As frmPlanificacionBuscar = Nothing

        buscar = CType(Me._frmActualPantalla, frmPlanificacionBuscar)
        If (buscar.ResultadoDePantalla = enResultadoDePantalla.Aceptar) Then
            Me.EsEnModoBuscar = True
            Me._dicCriterioBusqueda = buscar.CriterioBusqueda
            Me.ActualizarDataDelGridPlanificaciones(True)
        Else
            Me.CancelarModoBuscar()
        End If
    End Sub

    ''' <summary>
    ''' Completes a deletion after the first prompt answered Si: asks a second modal confirmation,
    ''' deletes on a worker thread behind a modal wait form, then rebuilds the period, reloads,
    ''' broadcasts and writes or removes planning change logs. Any other answer does nothing.
    ''' </summary>
    Private Sub FormClosedEliminarPlanificacion()
        Dim plan As PlanEntity = Nothing
        Dim iPlanificacionID As Integer = -1
        Dim empresa As EmpresaSeleccionada = Nothing
        Dim bLogsModificado As Boolean = False


        Dim strMsg As String = String.Empty
        Dim strMsgError As String = String.Empty

        Dim frm As frmEspera = Nothing
        Dim threadEliminar As ThreadEliminarPlanificacion = Nothing
        Dim thrm As Threading.Thread = Nothing

        empresa = SistemaPreferencias.EmpresaSeleccionada

        ' The first prompt is read through IPantallaStandard; only Si continues.
        If (CType(Me._frmActualPantalla, IPantallaStandard).ResultadoDePantalla = enResultadoDePantalla.Si) Then
            plan = CType(Me._frmActualPantalla.Tag, PlanEntity)
            iPlanificacionID = plan.Idplan

            strMsg = SoporteDeIdiomas.TomarTextoConArgs(enIdiomaConstantesTextosEnum.txtMsgBoxMsg1RealmenteDeseaEliminarElPlan, plan.ConceptoPlan)
            If (AyudaPantalla.MostrarMensajeModal(Me, SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtEliminarPlanificacion), strMsg, frmMsgBox.enMsgBoxTipo.PreguntaEliminar, frmMsgBox.enMsgBoxBotones.BotonesSiNo, "", "", "") = enResultadoDePantalla.Si) Then
                frm = AyudaPantalla.CrearMensajeEspera(Me, SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtMsgEsperaEliminando))

                ' The worker receives the plan, company id, user id and the two log settings, all
                ' captured here on the UI thread.
                threadEliminar = New ThreadEliminarPlanificacion(frm, plan, empresa.Empresa.Idempresa, SistemaPreferencias.UsuarioConectado.Usuario.Idusuario, empresa.ParametroLogsDeApuntes, empresa.ParametroLogsMantenerLogParaItemEliminados)
                thrm = New Threading.Thread(AddressOf threadEliminar.IniciarThread)

                ' Start comes before ShowDialog: the modal wait form blocks here until the worker
                ' closes it through MataMe, so the success flag below is read only after the
                ' worker has finished.
                thrm.Start()
                frm.ShowDialog(Me)

                ' On failure the error is shown with the plan concept and the method returns
                ' without reloading, broadcasting or logging.
                If Not (threadEliminar.BaseThreadExitoso) Then
                    strMsgError = Environment.NewLine & Environment.NewLine & threadEliminar.MsjError

                    AyudaPantalla.MostrarMensajeModal(Me, SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtEliminarPlanificacion), SoporteDeIdiomas.TomarTextoConArgs(enIdiomaConstantesTextosEnum.txtMsgBoxMsg0SeProdujoUnErrorEliminandoElPlan, plan.ConceptoPlan, strMsgError), frmMsgBox.enMsgBoxTipo.Informacion, frmMsgBox.enMsgBoxBotones.BotonAceptar, "", "", "")
                    If Not (frm Is Nothing) Then
                        Try
                            frm.Dispose()
                            frm = Nothing
                        Catch : End Try
                    End If
                    Exit Sub
                End If

                ' ModificarLogs reports that the worker wrote apunte change logs.
                bLogsModificado = bLogsModificado Or threadEliminar.ModificarLogs

                thrm = Nothing
                threadEliminar = Nothing
                If Not (frm Is Nothing) Then
                    Try
                        frm.Dispose()
                        frm = Nothing
                    Catch : End Try
                End If

                ' ActualPeriodo is replaced with a new TesoreriaPeriodo built from the company's
                ' first day of the current period before the reload.
                SistemaPreferencias.ActualPeriodo = New TesoreriaPeriodo(empresa.FechaPrimerDiaPeriodoEnCurso, empresa.Empresa)

                ' The deleted plan's row is gone, so the reload does not keep the active row and
                ' the first row becomes active; -1 tells receivers there is no plan to reactivate.
                Me.ActualizarDataDelGridPlanificaciones(False)
                Me._CDSEnviar(enCDS.ModPlanificaciones, -1, False)

                Me._CDSEnviar(enCDS.ModPlanes, Nothing, False)

                ' Planning logs are handled after the worker's transaction has committed and with
                ' Nothing as transaction: when logs for deleted items are kept an
                ' EliminarMantenerLogs entry is added, otherwise all logs for the plan are
                ' removed.
                If empresa.ParametroLogsDePlanificacion Then
                    If empresa.ParametroLogsMantenerLogParaItemEliminados Then
                        ' The message embeds the text id: for 57000 and a concept "Rent" it reads
                        ' ##**57000**## [Rent].
                        SoporteChangeLog.AgregarChangeLog(empresa.Empresa.Idempresa, _
                                                          SistemaPreferencias.UsuarioConectado.Usuario.Idusuario, _
                                                          iPlanificacionID, _
                                                          enDBChangeLogArea.Planificaciones, _
                                                          enDBChangeLogAccionTipo.EliminarMantenerLogs, _
                                                          "##**n**##".Replace("n", CInt(enIdiomaConstantesTextosEnum.txtMensLogEliminadaPlanificacion).ToString) & " [" & plan.ConceptoPlan.Trim & "].", _
                                                          Nothing)
                        bLogsModificado = True
                    Else
                        SoporteChangeLog.EliminarChangeLogsParaItem(enDBChangeLogArea.Planificaciones, iPlanificacionID, Nothing)
                        bLogsModificado = True
                    End If
                End If

                ' Both log areas are announced if either the worker or this method touched logs.
                If bLogsModificado Then
                    Me._CDSEnviar(enCDS.ModChangeLogs, enDBChangeLogArea.Apuntes, True)
                    Me._CDSEnviar(enCDS.ModChangeLogs, enDBChangeLogArea.Planificaciones, True)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Worker that deletes one plan and, when apunte logging is on, writes change logs for its
    ''' apuntes, all within one transaction; results go back through the BaseThread members the UI
    ''' thread reads after the wait form closes.
    ''' </summary>
    Private Class ThreadEliminarPlanificacion
        Inherits BaseThread

        ''' <summary>
        ''' Wait form to close when the work ends; IniciarThread calls it unconditionally, so it
        ''' must not be Nothing.
        ''' </summary>
        Private _frmEspera As frmEspera = Nothing
        Private _plan As PlanEntity = Nothing
        Private _iIDEmpresa As Integer = -1
        Private _iIDUsuario As Integer = -1
        Private _bLogApuntes As Boolean = False
        Private _bLogParaItemEliminados As Boolean = False

        ''' <summary>
        ''' Set when any apunte change log was written; read by the UI thread after the wait form
        ''' closes.
        ''' </summary>
        Private _bModificarLogs As Boolean = False
        Public ReadOnly Property ModificarLogs() As Boolean
            Get
                Return Me._bModificarLogs
            End Get
        End Property

        ''' <summary>
        ''' Stores the inputs captured on the UI thread; the worker takes its plan, ids and log
        ''' settings only from these fields.
        ''' </summary>
        Public Sub New(ByVal frmEspera As frmEspera, ByVal plan As PlanEntity, ByVal iIDEmpresa As Integer, ByVal iIDUsuario As Integer, ByVal bLogApuntes As Boolean, ByVal bLogParaItemEliminados As Boolean)
            MyBase.New()

            Me._frmEspera = frmEspera

            Me._plan = plan

            Me._iIDEmpresa = iIDEmpresa
            Me._iIDUsuario = iIDUsuario

            Me._bLogApuntes = bLogApuntes
            Me._bLogParaItemEliminados = bLogParaItemEliminados
        End Sub

        ''' <summary>
        ''' Entrada del hilo: elimina la planificacion (EliminarPlanificacion deja el resultado en
        ''' BaseThread) y cierra la pantalla de espera.
        ''' </summary>
        Public Overrides Sub IniciarThread()
            ' BaseThreadCorriendo brackets the work and is false again before the wait form is
            ' closed.
            MyBase.BaseThreadCorriendo = True
            Me.EliminarPlanificacion()
            MyBase.BaseThreadCorriendo = False

            ' La pantalla de espera vive en el hilo de la interfaz.
            Me._frmEspera.MataMe(Me, EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' Writes apunte logs and deletes the plan under one ReadCommitted transaction and commits
        ''' once; on any exception it rolls back, stores the innermost message in MsjError and marks
        ''' failure. The transaction is disposed on every path.
        ''' </summary>
        Private Sub EliminarPlanificacion()
            Dim apunte As ApunteEntity = Nothing

            Dim transaction As Transaction = Nothing
            Try
                'Eliminamos la planificacion 

                transaction = New Transaction(IsolationLevel.ReadCommitted, "EliminarPlan")

                'Eliminamos los apuntes 
                If (Me._bLogApuntes) Then
                    ' Runs only when apunte logging is on. Vigente planned or provisional apuntes
                    ' get an EliminarMantenerLogs entry only if logs for deleted items are kept;
                    ' every other apunte gets an EliminarSinLogs entry.
                    For Each apunte In Me._plan.GetMultiApunte(True)
                        If (apunte.IdapunteEstatus = enumApunteEstatus.PlanificadoVigente) Or (apunte.IdapunteEstatus = enumApunteEstatus.ProvisorioVigente) Then
                            If Me._bLogParaItemEliminados Then
                                SoporteChangeLog.AgregarChangeLog(Me._iIDEmpresa, Me._iIDUsuario, apunte.Idapunte, enDBChangeLogArea.Apuntes, enDBChangeLogAccionTipo.EliminarMantenerLogs, "##**n**##".Replace("n", CInt(enIdiomaConstantesTextosEnum.txtMensLogEliminadoItemApunte).ToString) & " [" & apunte.ConceptoApunte & "].", transaction)
                                Me._bModificarLogs = True
                            End If
                        Else
                            SoporteChangeLog.AgregarChangeLog(Me._iIDEmpresa, Me._iIDUsuario, apunte.Idapunte, enDBChangeLogArea.Apuntes, enDBChangeLogAccionTipo.EliminarSinLogs, "##**n**##".Replace("n", CInt(enIdiomaConstantesTextosEnum.txtMensLogEliminadoItemApunteSinConf).ToString), transaction)
                            Me._bModificarLogs = True
                        End If
                    Next
                End If

                ' The second argument is the inverse of the keep-logs-for-deleted-items setting.
                SoportePlanificaciones.EliminarPlanificacion(Me._plan, Not (Me._bLogParaItemEliminados), transaction)

                ' Commit happens only after every log write and the deletion succeeded, and
                ' BaseThreadExitoso is set only after the commit.
                transaction.Commit()
                MyBase.BaseThreadExitoso = True

            Catch ex As Exception
                ' Rollback runs only if the transaction object exists; a failure in its
                ' constructor leaves it Nothing.
                If Not (transaction Is Nothing) Then transaction.Rollback()

                MyBase.MsjError = DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
                MyBase.BaseThreadExitoso = False

            Finally
                If Not (transaction Is Nothing) Then transaction.Dispose()
            End Try

        End Sub

    End Class

#End Region

#Region " Control de Eventos de Controles "

    ''' <summary>
    ''' Swaps text colors between the previously selected row and the new one. Saldo keeps the
    ''' negative-balance color in both states: a Tag of -150 stays ColorParaRemanentesNegativos,
    ''' while 150 turns black when deselected and white when selected.
    ''' </summary>
    Private Sub _gridBeforeRowActivate(ByVal sender As Object, ByVal e As RowEventArgs)
        Dim row As UltraGridRow = Nothing
        Dim User As UsuarioConectado = Nothing

        ' Does nothing until the constructor has set EsInicializar; afterward it runs on every
        ' activation, including those made by a reload.
        If Not (Me.EsInicializar) Then Exit Sub

        User = SistemaPreferencias.UsuarioConectado

        ' Exceptions from recoloring are swallowed by the empty Catch, so they do not propagate
        ' out of the event.
        Try
            If Not (_rowUltimoActivo Is Nothing) Then
                'Metemos al row anterior colores normales en sus columnas

                row = _rowUltimoActivo

                row.Cells(COL_ClienteProveedor).Appearance.ForeColor = Color.Black
                row.Cells(Col_TipoDePlan).Appearance.ForeColor = Color.Black
                row.Cells(COL_Concepto).Appearance.ForeColor = Color.Black
                row.Cells(COL_FechaInicial).Appearance.ForeColor = Color.Black
                row.Cells(COL_FechaUltimo).Appearance.ForeColor = Color.Black
                row.Cells(COL_NroFactura).Appearance.ForeColor = Color.Black
                row.Cells(COL_NroApuntes).Appearance.ForeColor = Color.Black
                row.Cells(COL_Porcentaje).Appearance.ForeColor = Color.Black
                row.Cells(COL_Notas).Appearance.ForeColor = Color.Black
                row.Cells(COL_EsBorrado).Appearance.ForeColor = Color.Black

                ' The Saldo color is decided from the numeric Tag, not from the formatted text.
                row.Cells(COL_Saldo).Appearance.ForeColor = CType(IIf(CType(row.Cells(COL_Saldo).Tag, Double) >= 0, Color.Black, User.ColorParaRemanentesNegativos), Color)
            End If

            If Not (e.Row Is Nothing) Then
                'Metemos el fondo de 'seleccion' a las columnas del row nuevo 

                row = e.Row

                row.Cells(COL_ClienteProveedor).Appearance.ForeColor = Color.White
                row.Cells(Col_TipoDePlan).Appearance.ForeColor = Color.White
                row.Cells(COL_Concepto).Appearance.ForeColor = Color.White
                row.Cells(COL_FechaInicial).Appearance.ForeColor = Color.White
                row.Cells(COL_FechaUltimo).Appearance.ForeColor = Color.White
                row.Cells(COL_NroFactura).Appearance.ForeColor = Color.White
                row.Cells(COL_NroApuntes).Appearance.ForeColor = Color.White
                row.Cells(COL_Porcentaje).Appearance.ForeColor = Color.White
                row.Cells(COL_Notas).Appearance.ForeColor = Color.White
                row.Cells(COL_EsBorrado).Appearance.ForeColor = Color.White

                row.Cells(COL_Saldo).Appearance.ForeColor = CType(IIf(CType(row.Cells(COL_Saldo).Tag, Double) >= 0, Color.White, User.ColorParaRemanentesNegativos), Color)

                _rowUltimoActivo = row
            Else
                ' A Nothing row clears the tracking, so the next activation has no previous row to
                ' reset.
                _rowUltimoActivo = Nothing
            End If

        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Toolbar state depends on the active row, so it is recomputed after each activation.
    ''' </summary>
    Private Sub _gridAfterRowActivate(ByVal sender As Object, ByVal e As EventArgs)
        Me.ActualizarHabilitacionYTooltipsParaHerramientas()
    End Sub

    ''' <summary>
    ''' Grid keys act only without modifiers and while no child form is open. Enter tries edit, then
    ''' view; for an administrator on a deleted row neither flag is set and Enter does nothing.
    ''' </summary>
    Private Sub _gridKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        If Not (Me.PlugInPantallaAbierta) Then
            If e.Modifiers = Keys.None Then
                Select Case e.KeyCode
                    Case Keys.Enter
                        If (Me.PermiteEditar) Then
                            Me.ManejarPlanificacionEditar()
                        ElseIf (Me.PermiteVisualizar) Then
                            Me.ManejarPlanificacionVisualizar()
                        End If

                    ' Delete opens the same two-step confirmation as the toolbar button.
                    Case Keys.Delete
                        If (Me.PermiteEliminar) Then
                            Me.ManejarPlanificacionEliminar()
                        End If

                    Case Else

                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Double click follows the same edit-then-view rule as Enter.
    ''' </summary>
    Private Sub _gridDoubleClickRow(ByVal sender As Object, ByVal e As DoubleClickRowEventArgs)
        If Not (Me.PlugInPantallaAbierta) Then
            If (Me.PermiteEditar) Then
                Me.ManejarPlanificacionEditar()
            ElseIf (Me.PermiteVisualizar) Then
                Me.ManejarPlanificacionVisualizar()
            End If
        End If
    End Sub

#End Region

#Region " Planificacion "

    ''' <summary>
    ''' Rebuilds the column layout: a new UltraDataSource with thirteen columns in data-array order,
    ''' then one grid column per key with alignment, widths, visible position and default hidden
    ''' state, each registered in the chooser except EsBorrado. IsLoading is held for the whole
    ''' build.
    ''' </summary>
    Private Sub InicializarGridColumnasPlanificaciones()
        Dim band As UltraGridBand = Me._grdPlanificaciones.DisplayLayout.Bands(0)
        Dim ds As UltraWinDataSource.UltraDataSource = Nothing
        Dim column As UltraGridColumn = Nothing

        Me.IsLoading = True

        ' The chooser is cleared and replaced, so repeated calls do not keep entries from a
        ' previous layout.
        Me._selectorColumnaPlanificaciones.Clear()
        Me._selectorColumnaPlanificaciones = New SelectorColumna(_grdPlanificaciones)

        ds = New UltraWinDataSource.UltraDataSource
        Me._grdPlanificaciones.DataSource = ds

        Me._grdPlanificaciones.BeginInit()
        ds.BeginInit()

        ' Add order here fixes positions 0 to 12 of the data array in
        ' ActualizarDataDelGridPlanificaciones; display order comes only from VisiblePosition
        ' below.
        ds.Band.Columns.Add(COL_TipoApunte, GetType(Bitmap))
        ds.Band.Columns.Add(COL_Entidad, GetType(Bitmap))
        ds.Band.Columns.Add(COL_Concepto, GetType(String))
        ds.Band.Columns.Add(COL_ClienteProveedor, GetType(String))
        ds.Band.Columns.Add(Col_TipoDePlan, GetType(String))
        ds.Band.Columns.Add(COL_FechaInicial, GetType(String))
        ds.Band.Columns.Add(COL_FechaUltimo, GetType(String))
        ds.Band.Columns.Add(COL_Saldo, GetType(String))
        ds.Band.Columns.Add(COL_NroFactura, GetType(String))
        ds.Band.Columns.Add(COL_NroApuntes, GetType(String))
        ds.Band.Columns.Add(COL_Porcentaje, GetType(String))
        ds.Band.Columns.Add(COL_Notas, GetType(String))
        ds.Band.Columns.Add(COL_EsBorrado, GetType(String))

        '-----------------------------------------------------------------------
        column = New UltraGridColumn(COL_TipoApunte)
        ' Icon column: fixed 35-pixel width until LlevarEstiloTexto resizes it to the header
        ' height, with an empty caption because the icon is the header.
        column.CellAppearance.ImageHAlign = Infragistics.Win.HAlign.Center
        DirectCast(column.Header, HeaderBase).Appearance.ImageHAlign = Infragistics.Win.HAlign.Center
        DirectCast(column.Header, HeaderBase).Appearance.Image = Nothing
        DirectCast(column.Header, HeaderBase).Caption = String.Empty
        DirectCast(column.Header, HeaderBase).Appearance.ImageAlpha = Infragistics.Win.Alpha.Opaque
        column.CellAppearance.ImageAlpha = Infragistics.Win.Alpha.Opaque
        column.Header.VisiblePosition = 0
        column.LockedWidth = True
        column.Width = 35
        column.MaxWidth = 35
        column.MinWidth = 35
        column.SortIndicator = SortIndicator.None
        band.Columns.AddRange(New Object() {column})
        Me._selectorColumnaPlanificaciones.AddGridColumnToSelector(column.Key, String.Empty) 'No le seteamos Cadena pues debe ser no usado nunca

        column = New UltraGridColumn(COL_Entidad)
        column.CellAppearance.ImageHAlign = Infragistics.Win.HAlign.Center
        DirectCast(column.Header, HeaderBase).Appearance.ImageHAlign = Infragistics.Win.HAlign.Center
        DirectCast(column.Header, HeaderBase).Appearance.Image = Nothing
        DirectCast(column.Header, HeaderBase).Caption = String.Empty
        DirectCast(column.Header, HeaderBase).Appearance.ImageAlpha = Infragistics.Win.Alpha.Opaque
        column.CellAppearance.ImageAlpha = Infragistics.Win.Alpha.Opaque
        column.Header.VisiblePosition = 1
        column.LockedWidth = True
        column.Width = 35
        column.MaxWidth = 35
        column.MinWidth = 35
        column.SortIndicator = SortIndicator.None
        band.Columns.AddRange(New Object() {column})
        Me._selectorColumnaPlanificaciones.AddGridColumnToSelector(column.Key, String.Empty) 'No le seteamos Cadena pues debe ser no usado nunca

        column = New UltraGridColumn(COL_Concepto)
        column.Header.VisiblePosition = 2
        DirectCast(column.Header, HeaderBase).Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        column.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        column.Width = 100
        column.MinWidth = 20
        column.SortIndicator = SortIndicator.None
        band.Columns.AddRange(New Object() {column})
        Me._selectorColumnaPlanificaciones.AddGridColumnToSelector(column.Key, String.Empty)

        column = New UltraGridColumn(COL_ClienteProveedor)
        column.Header.VisiblePosition = 3
        DirectCast(column.Header, HeaderBase).Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        column.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        column.Width = 100
        column.MinWidth = 20
        ' Client/supplier, plan type, invoice, percentage, notes and deleted columns start hidden;
        ' the chooser lets the user show all of them but the deleted column.
        column.Hidden = True
        column.SortIndicator = SortIndicator.None
        band.Columns.AddRange(New Object() {column})
        Me._selectorColumnaPlanificaciones.AddGridColumnToSelector(column.Key, String.Empty)

        column = New UltraGridColumn(Col_TipoDePlan)
        column.Header.VisiblePosition = 4
        DirectCast(column.Header, HeaderBase).Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        column.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        column.Width = 120
        column.MinWidth = 20
        column.Hidden = True
        column.SortIndicator = SortIndicator.None
        band.Columns.AddRange(New Object() {column})
        Me._selectorColumnaPlanificaciones.AddGridColumnToSelector(column.Key, String.Empty)

        column = New UltraGridColumn(COL_FechaInicial)
        column.Header.VisiblePosition = 5
        DirectCast(column.Header, HeaderBase).Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        column.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        column.Width = 100
        column.MinWidth = 20
        column.SortIndicator = SortIndicator.None
        band.Columns.AddRange(New Object() {column})
        Me._selectorColumnaPlanificaciones.AddGridColumnToSelector(column.Key, String.Empty)

        ' The scroll tip shows the start date, since column still holds FechaInicial at this
        ' point.
        Me._grdPlanificaciones.DisplayLayout.Bands(0).ScrollTipField = column.Key

        column = New UltraGridColumn(COL_FechaUltimo)
        column.Header.VisiblePosition = 6
        DirectCast(column.Header, HeaderBase).Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        column.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        column.Width = 100
        column.MinWidth = 20
        column.SortIndicator = SortIndicator.None
        band.Columns.AddRange(New Object() {column})
        Me._selectorColumnaPlanificaciones.AddGridColumnToSelector(column.Key, String.Empty)

        column = New UltraGridColumn(COL_Saldo)
        column.Header.VisiblePosition = 7
        DirectCast(column.Header, HeaderBase).Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        column.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
        column.Width = 100
        column.MinWidth = 20
        column.SortIndicator = SortIndicator.None
        band.Columns.AddRange(New Object() {column})
        Me._selectorColumnaPlanificaciones.AddGridColumnToSelector(column.Key, String.Empty)

        column = New UltraGridColumn(COL_NroFactura)
        column.Header.VisiblePosition = 8
        DirectCast(column.Header, HeaderBase).Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        column.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        column.Width = 100
        column.MinWidth = 20
        column.Hidden = True
        column.SortIndicator = SortIndicator.None
        band.Columns.AddRange(New Object() {column})
        Me._selectorColumnaPlanificaciones.AddGridColumnToSelector(column.Key, String.Empty)

        column = New UltraGridColumn(COL_NroApuntes)
        column.Header.VisiblePosition = 9
        DirectCast(column.Header, HeaderBase).Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        column.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
        ' The apunte count column starts at its 20-pixel minimum width.
        column.Width = 20
        column.MinWidth = 20
        column.SortIndicator = SortIndicator.None
        band.Columns.AddRange(New Object() {column})
        Me._selectorColumnaPlanificaciones.AddGridColumnToSelector(column.Key, String.Empty)

        column = New UltraGridColumn(COL_Porcentaje)
        column.Header.VisiblePosition = 10
        DirectCast(column.Header, HeaderBase).Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        column.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
        column.Width = 20
        column.MinWidth = 20
        column.Hidden = True
        column.SortIndicator = SortIndicator.None
        band.Columns.AddRange(New Object() {column})
        Me._selectorColumnaPlanificaciones.AddGridColumnToSelector(column.Key, String.Empty)

        column = New UltraGridColumn(COL_Notas)
        column.Header.VisiblePosition = 11
        DirectCast(column.Header, HeaderBase).Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        column.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        column.Width = 100
        column.MinWidth = 20
        column.Hidden = True
        column.SortIndicator = SortIndicator.None
        band.Columns.AddRange(New Object() {column})
        Me._selectorColumnaPlanificaciones.AddGridColumnToSelector(column.Key, String.Empty)

        column = New UltraGridColumn(COL_EsBorrado)
        ' EsBorrado is not added to the chooser; its Hidden flag is set only by
        ' ManejarPlanificacionMostrarEliminados.
        column.Header.VisiblePosition = 12

        column.Width = 70
        column.MinWidth = 20
        column.Hidden = True
        column.SortIndicator = SortIndicator.None
        band.Columns.AddRange(New Object() {column})

        ds.EndInit()
        Me._grdPlanificaciones.EndInit()

        Me.IsLoading = False
    End Sub

    ''' <summary>
    ''' Reloads every plan row for the selected company, using the search query while EsEnModoBuscar
    ''' is set and including deleted plans when show-deleted is checked. Each row gets display
    ''' values, the PlanEntity in row.Tag and typed sort keys in cell Tags. The plan matching
    ''' iActivoItemID becomes active, otherwise the first row, and the toolbar is refreshed at the
    ''' end.
    ''' </summary>
    Private Sub ActualizarDataDelGridPlanificaciones(ByVal bEvitarReseleccionarActivo As Boolean, Optional ByVal iActivoItemID As Integer = -1)
        Dim plans As PlanCollection = Nothing
        Dim row As UltraGridRow = Nothing
        Dim plan As PlanEntity = Nothing
        Dim empresa As EmpresaSeleccionada = Nothing
        Dim user As UsuarioConectado = Nothing

        Dim iIconoIDTipo As enIconIDTipo
        Dim data(12) As Object
        Dim iEntidadSecuencia As Integer = -1

        Dim iPlanTipoFrecuencia As Integer
        Dim iPlanInformacionAdicional As Integer
        Dim rowActivo As UltraGridRow = Nothing

        ' Held until the end so activations during the reload do not recompute the toolbar.
        Me.IsLoading = True

        ' With bEvitarReseleccionarActivo True and a negative id, the active row's plan id is
        ' captured before rows are cleared, while a non-negative id passed in wins. With False the
        ' id stays as passed, -1 by default, so the first row is normally activated.
        If (bEvitarReseleccionarActivo) Then
            If Not (Me._grdPlanificaciones.ActiveRow Is Nothing) And (iActivoItemID < 0) Then
                iActivoItemID = (CType(Me._grdPlanificaciones.ActiveRow.Tag, PlanEntity)).Idplan
            End If
        End If

        empresa = SistemaPreferencias.EmpresaSeleccionada
        user = SistemaPreferencias.UsuarioConectado

        If (Me.EsEnModoBuscar) Then
            plans = SoportePlanificaciones.ObtenerPlanificacionesBusqueda(empresa.Empresa.Idempresa, Me._dicCriterioBusqueda, Me._bMostrarEliminadosChecked)
        Else
            plans = SoportePlanificaciones.ObtenerPlanificaciones(empresa.Empresa.Idempresa, Me._bMostrarEliminadosChecked)
        End If

        Me._grdPlanificaciones.BeginUpdate()

        ' Rows are rebuilt from scratch on every call.
        DirectCast(Me._grdPlanificaciones.DataSource, UltraWinDataSource.UltraDataSource).Rows.Clear()

        ' Sort comparers go on the columns whose Tags are set per row below: integer Tags for
        ' type, entity and apunte count, dates for both date columns, doubles for saldo and
        ' percentage.
        Me._grdPlanificaciones.DisplayLayout.Bands(0).Columns(COL_TipoApunte).SortComparer = New SortParaIntegerTag
        Me._grdPlanificaciones.DisplayLayout.Bands(0).Columns(COL_Entidad).SortComparer = New SortParaIntegerTag
        Me._grdPlanificaciones.DisplayLayout.Bands(0).Columns(COL_FechaInicial).SortComparer = New SortParaFechaTag
        Me._grdPlanificaciones.DisplayLayout.Bands(0).Columns(COL_FechaUltimo).SortComparer = New SortParaFechaTag
        Me._grdPlanificaciones.DisplayLayout.Bands(0).Columns(COL_Saldo).SortComparer = New SortParaDoubleTag
        Me._grdPlanificaciones.DisplayLayout.Bands(0).Columns(COL_NroApuntes).SortComparer = New SortParaIntegerTag
        Me._grdPlanificaciones.DisplayLayout.Bands(0).Columns(COL_Porcentaje).SortComparer = New SortParaDoubleTag

        For Each plan In plans

            ' The icon id serves both for the image and as the type column's Tag, so sorting by
            ' that column groups rows by icon type.
            iIconoIDTipo = IconoParaGrid.ObtenerIconoIDTipoParaPlan(plan)

            data(0) = IconoParaGrid.ObtenerIconoParaApunteTipo(iIconoIDTipo, SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)
            data(1) = IconoParaGrid.ObtenerIconoParaEntidad(plan.EntidadDestino, SistemaPreferencias.UsuarioConectado.AlturaDeLaFila, 2)

            Select Case plan.EntidadDestino.IdentidadTipo
                Case enDBEntidadTipo.Banco
                    ' Banks are offset by 1000 and cash boxes by 2000, so the Entidad column
                    ' sorts all banks before all cash boxes. A bank with sequence 5 gets 1005;
                    ' a cash box with sequence 5 gets 2005.
                    iEntidadSecuencia = 1000 + plan.EntidadDestino.SecuenciaEntidad
                Case enDBEntidadTipo.Caja
                    iEntidadSecuencia = 2000 + plan.EntidadDestino.SecuenciaEntidad
            End Select

            data(2) = plan.ConceptoPlan

            '------------------------------------------------------------
            If (plan.IdapunteTipo = enumApunteTipo.Ingreso) Then
                ' Income plans show the client, other types the supplier; a null key shows "-".
                If (plan.TestCurrentFieldValueForNull(PlanFieldIndex.IdclienteCliente)) Then
                    data(3) = "-"
                Else
                    data(3) = plan.Cliente.NombreCliente
                End If
            Else
                If (plan.TestCurrentFieldValueForNull(PlanFieldIndex.IdproveedorProveedor)) Then
                    data(3) = "-"
                Else
                    data(3) = plan.Proveedor.NombreProveedor
                End If
            End If

            '------------------------------------------------------------
            iPlanTipoFrecuencia = plan.IdplanFrecuenciaTipo
            Select Case iPlanTipoFrecuencia
                Case enDBPlanFrecuenciaTipo.Ninguno
                    data(4) = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtSinPlanificar)
                Case enDBPlanFrecuenciaTipo.Anual
                    data(4) = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtPlanificarCadaAño)
                Case enDBPlanFrecuenciaTipo.Mensual
                    data(4) = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtPlanificarCadaMes)
                Case enDBPlanFrecuenciaTipo.Trimestral
                    data(4) = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtPlanificarCadaTrimestre)
                Case enDBPlanFrecuenciaTipo.Bimestral
                    data(4) = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtPlanificarCadaBimestre)
                Case enDBPlanFrecuenciaTipo.RangoDeDias
                    ' Same day-range rule as in LlevarTexto: 3 gives the "first X days" text with
                    ' "3".
                    iPlanInformacionAdicional = CType(plan.InformacionAdicionalPlan, Integer)
                    If iPlanInformacionAdicional > 1 Then
                        data(4) = SoporteDeIdiomas.TomarTextoConArgs(enIdiomaConstantesTextosEnum.txtPlanificarLosPrimerosXDiasDelMes, iPlanInformacionAdicional.ToString)
                    Else
                        data(4) = SoporteDeIdiomas.TomarTextoConArgs(enIdiomaConstantesTextosEnum.txtPlanificarPrimerDiaDelMes, iPlanInformacionAdicional.ToString)
                    End If
                Case enDBPlanFrecuenciaTipo.Semanal
                    data(4) = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtPlanificarCadaSemana)
                Case enDBPlanFrecuenciaTipo.Quincenal
                    data(4) = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtPlanificarCadaQuincena)
                Case enDBPlanFrecuenciaTipo.Quincenal
                    data(4) = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.txtPlanificarCadaCatorcena)
            End Select

            '------------------------------------------------------------
            data(5) = RalvoNia.CalendarioInfo.ObtenerFechaCorto(plan.FechaInicialPlan)

            '------------------------------------------------------------
            If Not plan.PeriodicosIndefinidosPlan Then
                ' Indefinite plans show the translated "indefinite" text instead of a date.
                data(6) = RalvoNia.CalendarioInfo.ObtenerFechaCorto(plan.FechaUltimoPlan)
            Else
                data(6) = SoporteDeIdiomas.TomarTexto(enIdiomaConstantesTextosEnum.mensIndefinido)
            End If

            '------------------------------------------------------------
            If (plan.IdapunteTipo = enumApunteTipo.Ingreso) Then
                ' Saldo is shown signed by type: an expense with SaldoDefaultPlan 150 is formatted
                ' from -150.
                data(7) = PresentacionNumeros.GetDoubleAsMoneyString(plan.SaldoDefaultPlan)
            Else
                data(7) = PresentacionNumeros.GetDoubleAsMoneyString(-(plan.SaldoDefaultPlan))
            End If

            '------------------------------------------------------------
            If (plan.TestCurrentFieldValueForNull(PlanFieldIndex.FacturaApuntePlan)) Or (plan.FacturaApuntePlan.Length = 0) Then
                ' Invoice, apunte count and notes fall back to "-" when empty; the count also
                ' shows "-" for indefinite plans or a zero count.
                data(8) = "-"
            Else
                data(8) = plan.FacturaApuntePlan
            End If

            '------------------------------------------------------------
            If (plan.NroApuntesPlan > 0) And Not (plan.PeriodicosIndefinidosPlan) Then
                data(9) = plan.NroApuntesPlan
            Else
                data(9) = "-"
            End If

            '------------------------------------------------------------
            data(10) = PresentacionNumeros.GetDoubleAsString(plan.PorcentajePlan, user.SimboloDecimal, 1, String.Empty, 0) & " %"

            '------------------------------------------------------------
            If (plan.TestCurrentFieldValueForNull(PlanFieldIndex.NotasPlan)) Or (plan.NotasPlan.Length = 0) Then
                data(11) = "-"
            Else
                data(11) = plan.NotasPlan
            End If

            '------------------------------------------------------------
            data(12) = AyudaGeneral.ObtenerBooleanComoString(plan.EsBorradoPlan)

            '------------------------------------------------------------
            DirectCast(Me._grdPlanificaciones.DataSource, UltraWinDataSource.UltraDataSource).Rows.Add(data)
            ' The row just added is read back as the last grid row to attach the plan and the
            ' Tags.
            row = Me._grdPlanificaciones.Rows(Me._grdPlanificaciones.Rows.Count - 1)
            ' row.Tag carries the PlanEntity that every other method reads from the grid.
            row.Tag = plan

            '------------------------------------------------------------
            row.Cells(COL_TipoApunte).Tag = iIconoIDTipo
            ' The entity Tag is the 1000/2000-offset sequence computed above.
            row.Cells(COL_Entidad).Tag = iEntidadSecuencia

            row.Cells(COL_FechaInicial).Tag = plan.FechaInicialPlan

            row.Cells(COL_Porcentaje).Tag = plan.PorcentajePlan

            ' Finite plans sort by last date and apunte count, 0 when none; indefinite plans get
            ' 1900-01-01 and -1, so they sort as the earliest date and the smallest count.
            If Not plan.PeriodicosIndefinidosPlan Then
                row.Cells(COL_FechaUltimo).Tag = plan.FechaUltimoPlan
                If (plan.NroApuntesPlan > 0) Then
                    row.Cells(COL_NroApuntes).Tag = plan.NroApuntesPlan
                Else
                    row.Cells(COL_NroApuntes).Tag = 0
                End If
            Else
                row.Cells(COL_FechaUltimo).Tag = New Date(1900, 1, 1)
                row.Cells(COL_NroApuntes).Tag = -1
            End If

            ' The Saldo Tag holds the signed amount, and a negative amount gets the user's
            ' negative-balance color.
            Select Case plan.IdapunteTipo
                Case enumApunteTipo.Ingreso
                    row.Cells(COL_Saldo).Tag = plan.SaldoDefaultPlan
                    row.Cells(COL_Saldo).Appearance.ForeColor = CType(IIf(plan.SaldoDefaultPlan >= 0, Color.Black, user.ColorParaRemanentesNegativos), Color)
                Case enumApunteTipo.Gasto
                    row.Cells(COL_Saldo).Tag = -(plan.SaldoDefaultPlan)
                    row.Cells(COL_Saldo).Appearance.ForeColor = CType(IIf(-(plan.SaldoDefaultPlan) >= 0, Color.Black, user.ColorParaRemanentesNegativos), Color)
            End Select

            ' Remembers the row whose plan id equals iActivoItemID.
            If (plan.Idplan = iActivoItemID) Then
                rowActivo = row
            End If
        Next

        Me._grdPlanificaciones.EndUpdate()

        'NOTA: Si habia un sort bajo seguimos manteniendolo mismo en espacial si cambiaron los textos

        If Me._grdPlanificaciones.DisplayLayout.Bands(0).SortedColumns.Count > 0 Then
            ' Re-applies the first sorted column so the new rows follow the user's sort.
            Dim columnaOrdenada As UltraGridColumn = Me._grdPlanificaciones.DisplayLayout.Bands(0).SortedColumns(0)
            Dim indicadorOrden As SortIndicator = Me._grdPlanificaciones.DisplayLayout.Bands(0).SortedColumns(0).SortIndicator
            columnaOrdenada.SortIndicator = SortIndicator.None
            columnaOrdenada.SortIndicator = indicadorOrden
        End If

        ' Activation raises the grid's activation events while IsLoading is still set, so cells
        ' are recolored but the toolbar refresh waits for the explicit call below.
        If Not (rowActivo Is Nothing) Then
            Me._grdPlanificaciones.ActiveRow = rowActivo
        ElseIf Me._grdPlanificaciones.Rows.Count > 0 Then
            Me._grdPlanificaciones.ActiveRow = Me._grdPlanificaciones.Rows(0)
        End If

        Me.IsLoading = False

        Me.ActualizarHabilitacionYTooltipsParaHerramientas()

        Me.Invalidate()

    End Sub

    ''' <summary>
    ''' Leaves search mode, sets the criteria to Nothing, which is what the next search form then
    ''' receives, and reloads the full list keeping the active plan.
    ''' </summary>
    Protected Overrides Sub CancelarModoBuscar()
        Me.EsEnModoBuscar = False

        Me._dicCriterioBusqueda = Nothing

        Me.ActualizarDataDelGridPlanificaciones(True)
    End Sub

#End Region

End Class
