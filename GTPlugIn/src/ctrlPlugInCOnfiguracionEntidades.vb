' Shows the selected company's bank and cash entities in two grids, each inside a collapsible
' area, with toolbar actions to add, edit, view, delete, view logs, filter and report. Messages
' registered with AgregarCDS drive most of the work. A user or company change rebuilds the columns
' from the user-defined field definitions and reloads both grids, while entity and entry changes
' only reload rows and try to keep the active entity selected. Each action opens one dialog in
' _frmActualPantalla, and _FormClosed follows up according to _actualPantallaAccion. Tool states
' are recomputed after every reload and row activation.
Option Strict On
Option Explicit On

Imports Infragistics.Win.UltraWinGrid
Imports TelsaTra
Imports MitaVo
Imports DN = ElviLin
Imports DA = DorraVik
Imports DC = MimeNix
Imports dcp = CysaTo
Imports dcpe = CysaTo.EntityClasses
Imports dcpc = CysaTo.CollectionClasses
Imports dcpf = CysaTo.FactoryClasses
Imports dcph = CysaTo.HelperClasses
Imports dcpr = CysaTo.RelationClasses
Imports dcpt = GTAccesoCapaDatos.TypedListClasses
Imports dcps = SD.LLBLGen.Pro.ORMSupportClasses
Imports SP = GTAccesoCapaDatosSoporte.SoporteTransaccion
Imports SC = GTAccesoCapaDatosSoporte.SoporteCalendario
Imports SE = GTAccesoCapaDatosSoporte.SoporteEntidades
Imports SM = GTAccesoCapaDatosSoporte.SoporteMultipagos
Imports SF = GTAccesoCapaDatosSoporte.SoporteFacturasYTikets
Imports SR = GTAccesoCapaDatosSoporte.SoportePresupuestos
Imports SES = GTAccesoCapaDatosSoporte.SoporteEstadisticas
Imports GP = AlroVio
Imports GE = GTAccesoCapaDatosSoporte
Imports AH = RalvoNia
Imports AP = RalvoNia.AyudaProgramacion
Imports AI = GTAyudaDeIconos
Imports AA = RalvoNia.AyudaGeneral
Imports AU = RalvoNia.AyudaUltraGrid
Imports AC = RalvoNia.CalendarioInfo
Imports Infragistics.Win.UltraWinToolbars
Imports System.Drawing.Color
Imports GT = GTPlugIn

''' <summary>
''' Control de usuario para configuración de entidades
''' </summary>
Partial Public Class ctrlPlugInConfiguracionEntidades
    Inherits GT.ctrlPlugInBase

#Region " Declarationes "
#Region " ctrlPlugInBase - Declarationes "
    ''' <summary>
    ''' Toolbar tool keys. InicializarHerramientas registers each one, HerramientaActivada
    ''' dispatches on them, ActualizarHabilitacionYTooltipsParaHerramientas sets their state, and
    ''' ManejarEntidadMostrarActivos looks one up in ToolBar.Toolbars(0). A renamed key must still
    ''' match the toolbar's tool key.
    ''' </summary>
    Private Const HER_EntidadesAgregar As String = "btnEntidadesAgregar"
    Private Const HER_EntidadesEditar As String = "btnEntidadesEditar"
    Private Const HER_EntidadesVisualizar As String = "btnEntidadesVisualizar"
    Private Const HER_EntidadesEliminar As String = "btnEntidadesEliminar"
    Private Const HER_EntidadesVisualizarLogs As String = "btnEntidadesVisualizarLogs"
    Private Const HER_EntidadesMostrarActivos As String = "btnEntidadesMostrarActivos"
    Private Const HER_EntidadesReporte As String = "btnEntidadesReporte"

#End Region

#Region " Controles - Grids - Selectores Columnas "

#Region "Banco"
    ''' <summary>
    ''' Bank grid, created by GridSkinNormal in InicializarGrids and hosted by
    ''' ctrlAreaColapsableBanco. Each row's Tag holds its EntidadEntity, and every action and
    ''' handler reads it back through DirectCast.
    ''' </summary>
    Private _grdBancos As UltraGrid = Nothing
    ''' <summary>
    ''' Column selector for the bank grid. InicializarGridColumnasBancos clears and recreates it
    ''' whenever it rebuilds the columns, and LlevarTexto pushes translated captions into it.
    ''' </summary>
    Private _selectorColumnaBancos As AH.SelectorColumna = Nothing

    ''' <summary>
    ''' Column keys shared by the UltraDataSource columns and the band 0 grid columns so that they
    ''' bind by name. ActualizarDataDelGridBancos fills its row array by position in the same order:
    ''' icon at 0, then name, start balance, start date, current amount and Primario at 5, user
    ''' fields after that, and Notas in the last slot.
    ''' </summary>
    Private Const COL_BancosSimbolo As String = "colBancosSimbolo"
    Private Const COL_BancosNombre As String = "colBancosNombre"
    Private Const COL_BancosSaldoInicial As String = "colBancosSaldoInicial"
    Private Const COL_BancosFechaInicial As String = "colBancosFechaInicial"
    Private Const COL_BancosImporteActual As String = "colBancosImporteActual"
    Private Const COL_BancosPrimario As String = "colBancosPrimario"
    ''' <summary>
    ''' Prefix only. Each user-defined field column key is this text followed by the field's
    ''' sequence number, for example colBancosCampoDeUsuario3, and _gridBeforeRowActivate rebuilds
    ''' these keys from 1 to _iNroCamposUsuariosBanco.
    ''' </summary>
    Private Const COL_BancosCampoDeUsuario As String = "colBancosCampoDeUsuario"
    Private Const COL_BancosNotas As String = "colBancosNotas"
#End Region

#Region "Caja"
    ''' <summary>
    ''' Cash grid, built the same way as the bank grid and hosted by ctrlAreaColapsableCaja. Its
    ''' rows also carry their EntidadEntity in Tag.
    ''' </summary>
    Private _grdCajas As UltraGrid = Nothing
    Private _selectorColumnaCajas As AH.SelectorColumna = Nothing

    ''' <summary>
    ''' Cash grid column keys, used in the same way as the bank keys. The user-field prefix is
    ''' followed by the field's sequence number, and the row array order is identical.
    ''' </summary>
    Private Const COL_CajasSimbolo As String = "colCajasSimbolo"
    Private Const COL_CajasNombre As String = "colCajasNombre"
    Private Const COL_CajasSaldoInicial As String = "colCajasSaldoInicial"
    Private Const COL_CajasFechaInicial As String = "colCajasFechaInicial"
    Private Const COL_CajasImporteActual As String = "colCajasImporteActual"
    Private Const COL_CajasPrimario As String = "colCajasPrimario"
    Private Const COL_CajasCampoDeUsuario As String = "colCajasCampoDeUsuario"
    Private Const COL_CajasNotas As String = "colCajasNotas"
#End Region


#End Region

#Region "Fondo"
    ''' <summary>
    ''' Background painter assigned to ControlBackgroundPaint. LlevarDimenciones clears it and
    ''' defines two boxes, one behind each collapsible area, on every resize or change in minimized
    ''' state.
    ''' </summary>
    Private _fondoDeControl As DA.BackgroundSkinPlugIn = Nothing
#End Region

    ''' <summary>
    ''' Result of ValidarPeriodoSistema, refreshed by the user, company, day, month and grid reload
    ''' messages. It starts False, so until one of those messages arrives the report tool shows an
    ''' error dialog instead of the report.
    ''' </summary>
    Private _bPeriodoValido As Boolean = False
    ''' <summary>
    ''' The single dialog opened by the toolbar actions. _FormClosed reads it, disposes it and sets
    ''' it back to Nothing. While a dialog is open, PlugInPantallaAbierta disables the actions that
    ''' would replace it.
    ''' </summary>
    Private _frmActualPantalla As System.Windows.Forms.Form = Nothing
    ''' <summary>
    ''' Row last painted in active colours. _gridBeforeRowActivate paints it back to normal colours
    ''' before painting the newly activated row, and the reload methods point it at the row they
    ''' activate.
    ''' </summary>
    Private _rowUltimoActivo As UltraGridRow = Nothing
    ''' <summary>
    ''' Mirrors the Checked state of the show-active state tool and is read in
    ''' ManejarEntidadMostrarActivos. Both reload methods pass it to ObtenerEntidades, and it also
    ''' selects between two tooltips for that tool.
    ''' </summary>
    Private _bMostrarActivosChecked As Boolean = False

    ''' <summary>
    ''' Records which kind of dialog _frmActualPantalla holds. _FormClosed follows up only for
    ''' Agregar, Editar and Eliminar; for the other values the dialog is just disposed, and Nada is
    ''' used when the report is refused.
    ''' </summary>
    Private Enum enActualPantallaAccion
        Nada
        Agregar
        Editar
        Visualizar
        Eliminar
        VisualizarLogs
        Reporte

    End Enum

    ''' <summary>
    ''' Set right after each dialog is shown and read in _FormClosed to choose the follow-up for
    ''' that dialog.
    ''' </summary>
    Private _actualPantallaAccion As enActualPantallaAccion = enActualPantallaAccion.Nada

    '*** Ultimo nro de indices dados a los campos de usuario, para un mismo rol ***
    Private _iNroCamposUsuariosBanco As Int32 = -1
    ''' <summary>
    ''' Stays at -1 until the column rebuild reads the field definitions. With -1, the recolouring
    ''' loops in _gridBeforeRowActivate, which run from 1 to this value, execute zero times.
    ''' </summary>
    Private _iNroCamposUsuariosCaja As Int32 = -1

#End Region

#Region " Constructores "
    ''' <summary>
    ''' The order matters here. The grids must exist before InicializarEventosDeControles attaches
    ''' handlers to them. EsInicializar is set last, so _gridBeforeRowActivate does nothing during
    ''' construction. Grid columns are not created here; they are built when the user-or-company
    ''' message reaches _CDS_ActUsuarioConectado_ActEmpresaCambiar.
    ''' </summary>
    Public Sub New()
        'creando componentes del diseñador
        InitializeComponent()

        'dock del plugIn
        Me.Dock = System.Windows.Forms.DockStyle.Fill

        InicializarHerramientas()
        InicializarFondoDeControl()
        InicializarTitulos()

        InicializarCDS()

        InicializarGrids()

        InicializarControles()

        InicializarEventosDeControles()

        '*** Fin de la inicialización
        EsInicializar = True
    End Sub

    ''' <summary>
    ''' Adds the seven tool keys this control owns to _lsToolbarElementKey, the base-class list of
    ''' this control's tools.
    ''' </summary>
    Private Sub InicializarHerramientas()
        _lsToolbarElementKey.Add(HER_EntidadesAgregar)
        _lsToolbarElementKey.Add(HER_EntidadesEditar)
        _lsToolbarElementKey.Add(HER_EntidadesVisualizar)
        _lsToolbarElementKey.Add(HER_EntidadesEliminar)
        _lsToolbarElementKey.Add(HER_EntidadesVisualizarLogs)
        _lsToolbarElementKey.Add(HER_EntidadesMostrarActivos)
        _lsToolbarElementKey.Add(HER_EntidadesReporte)
    End Sub

    ''' <summary>
    ''' Starts with a single box covering the whole control. LlevarDimenciones replaces it with two
    ''' boxes once the area heights are known.
    ''' </summary>
    Private Sub InicializarFondoDeControl()
        _fondoDeControl = New DA.BackgroundSkinPlugIn
        _fondoDeControl.BackgroundDefineBox(True, Me.Size, 0, -1, 0, -1)
        Me.ControlBackgroundPaint = _fondoDeControl
    End Sub

    Private Sub InicializarTitulos()
        Me.HeaderImageLarge = My.Resources.Entidad_48x48
        Me.HeaderImageSmall = My.Resources.Entidad_16x16
    End Sub

    ''' <summary>
    ''' Several messages share one handler. Add, edit and delete of entities and of entries, and
    ''' changes of currency account, all reload both grids.
    ''' </summary>
    Private Sub InicializarCDS()
        MyBase.AgregarCDS(GP.enCDS.Idioma_Cambiar, AddressOf _CDS_ActIdioma)
        MyBase.AgregarCDS(GP.enCDS.UsuarioConectado_Cambiar, AddressOf _CDS_ActUsuarioConectado_ActEmpresaCambiar)
        MyBase.AgregarCDS(GP.enCDS.EmpresaSeleccionada_Cambiar, AddressOf _CDS_ActUsuarioConectado_ActEmpresaCambiar)
        MyBase.AgregarCDS(GP.enCDS.PlugInPantallaAbierta_Cambiar, AddressOf _CDS_ActPlugInPantallaAbierta)
        MyBase.AgregarCDS(GP.enCDS.UsuarioMonedaCuenta_Cambiar, AddressOf _CDS_LlevarGrids)
        ' Permission changes, like the open-screen message above, only recompute tool states and
        ' do not reload the grids.
        MyBase.AgregarCDS(GP.enCDS.UsuarioPermisos_Cambiar, AddressOf _CDS_ModUsuarioActPermisos)
        MyBase.AgregarCDS(GP.enCDS.Entidad_Eliminar, AddressOf _CDS_LlevarGrids)
        MyBase.AgregarCDS(GP.enCDS.UsuarioPresentacionVisual_Cambiar, AddressOf _CDS_ModUsuarioActPresentacionVisual)

        ' A change to the field definitions of one entity type rebuilds the columns and rows of
        ' that type's grid only, keeping its selected entity.
        MyBase.AgregarCDS(GP.enCDS.UsuarioCamposEntidadBancoMaster_AgMd, AddressOf _CDS_ModCampoDeUsusarioEntidadBanco)
        MyBase.AgregarCDS(GP.enCDS.UsuarioCamposEntidadCajaMaster_AgMd, AddressOf _CDS_ModCampoDeUsusarioEntidadCaja)

        MyBase.AgregarCDS(GP.enCDS.Entidad_Agregar, AddressOf _CDS_LlevarGrids)
        MyBase.AgregarCDS(GP.enCDS.Entidad_Editar, AddressOf _CDS_LlevarGrids)
        MyBase.AgregarCDS(GP.enCDS.ApuntesActualizar, AddressOf _CDS_LlevarGrids)

        ' Day and month rollover share one handler. It revalidates the period and refreshes the
        ' header totals, which are computed as of the first moment of Date.Today, without
        ' reloading the grid rows.
        MyBase.AgregarCDS(GP.enCDS.Al_ActDia_Nuevo, AddressOf _CDS_ActAL_ActDiaNuevo)
        MyBase.AgregarCDS(GP.enCDS.Al_ActMes_Nuevo, AddressOf _CDS_ActAL_ActDiaNuevo)
    End Sub

    ''' <summary>
    ''' Both grids come from GridSkinNormal sized to this control. Each grid is then placed inside
    ''' its collapsible area through the Controle property, which is what LlevarDimenciones later
    ''' resizes.
    ''' </summary>
    Private Sub InicializarGrids()
        '*** Grid Entidades - Banco
        _grdBancos = DA.GridSkinPlugIn.GridSkinNormal( _
            Nothing, Me.Size, _
            "grdBancos", _
            0, _
            53, 0)
        ' Clears the active-row text colour, so the row's text colour comes from the per-cell
        ' appearances that _gridBeforeRowActivate sets: white, or the user's negative colour.
        _grdBancos.DisplayLayout.Bands(0).Override.ActiveRowAppearance.ForeColor = Nothing
        ctrlAreaColapsableBanco.Controle = _grdBancos

        ' Created here so LlevarTexto has a selector to call. InicializarGridColumnasBancos clears
        ' and replaces it on each rebuild.
        _selectorColumnaBancos = New AH.SelectorColumna(_grdBancos)

        '*** Grid Entidades - Caja
        _grdCajas = DA.GridSkinPlugIn.GridSkinNormal( _
            Nothing, Me.Size, _
            "grdCajas", _
            0, _
            53, 0)
        _grdCajas.DisplayLayout.Bands(0).Override.ActiveRowAppearance.ForeColor = Nothing
        ctrlAreaColapsableCaja.Controle = _grdCajas

        _selectorColumnaCajas = New AH.SelectorColumna(_grdCajas)
    End Sub

    Private Sub InicializarControles()
        'Definir posiciones
        InicializarControlesPosiciones()
    End Sub

    ''' <summary>
    ''' The row-activation, key and double-click handlers are shared by both grids. They identify
    ''' the grid by comparing sender with _grdBancos or by checking which grid has an ActiveRow.
    ''' </summary>
    Private Sub InicializarEventosDeControles()
        AddHandler Me.Resize, AddressOf _resize

        '*** Area colapsables
        AddHandler ctrlAreaColapsableBanco.MinimizarCambiar, AddressOf _MinimizarCambiar
        AddHandler ctrlAreaColapsableCaja.MinimizarCambiar, AddressOf _MinimizarCambiar

        '*** Grid Bancos
        AddHandler _grdBancos.BeforeRowActivate, AddressOf _gridBeforeRowActivate
        AddHandler _grdBancos.AfterRowActivate, AddressOf _gridAfterRowActivate
        AddHandler _grdBancos.KeyDown, AddressOf _gridKeyDown
        AddHandler _grdBancos.DoubleClickRow, AddressOf _gridDoubleClickRow

        '*** Grid Cajas
        AddHandler _grdCajas.BeforeRowActivate, AddressOf _gridBeforeRowActivate
        AddHandler _grdCajas.AfterRowActivate, AddressOf _gridAfterRowActivate
        AddHandler _grdCajas.KeyDown, AddressOf _gridKeyDown
        AddHandler _grdCajas.DoubleClickRow, AddressOf _gridDoubleClickRow
    End Sub

    ''' <summary>
    ''' Both areas sit 53 pixels from the left, and their width is the control width minus 53 on
    ''' each side plus one; for a width of 800 that gives 800 - 106 + 1 = 695. The cash area's Top
    ''' is set later by LlevarDimenciones.
    ''' </summary>
    Private Sub InicializarControlesPosiciones()
        ctrlAreaColapsableBanco.Top = 52
        ctrlAreaColapsableBanco.Left = 53
        ctrlAreaColapsableBanco.Width = Me.Width - ctrlAreaColapsableBanco.Left * 2 + 1

        ctrlAreaColapsableCaja.Left = 53
        ctrlAreaColapsableCaja.Width = Me.Width - ctrlAreaColapsableBanco.Left * 2 + 1
    End Sub
#End Region

#Region " Helpers "
    ''' <summary>
    ''' Applies translated texts from SoporteDeIdiomas to both grids, their selectors and the area
    ''' headers. The icon columns get only a tooltip because their header shows an image. Primario
    ''' cells are rewritten row by row because they store the language-dependent text from
    ''' ObtenerBooleanComoString. It indexes columns by key, so the columns must already be built.
    ''' </summary>
    Private Sub LlevarTexto()
        Dim indexRow As UltraGridRow = Nothing
        Dim EntidadActual As dcpe.EntidadEntity = Nothing

        'nombre del plugIn
        HeaderName = MitaVo.SoporteDeIdiomas.TomarTexto(12049)


        'COL_BancosSimbolo
        _grdBancos.DisplayLayout.Bands(0).Columns(COL_BancosSimbolo).Header.ToolTipText = MitaVo.SoporteDeIdiomas.TomarTexto(35400)
        'COL_BancosNombre
        _grdBancos.DisplayLayout.Bands(0).Columns(COL_BancosNombre).Header.Caption = MitaVo.SoporteDeIdiomas.TomarTexto(12015)
        _grdBancos.DisplayLayout.Bands(0).Columns(COL_BancosNombre).Header.ToolTipText = MitaVo.SoporteDeIdiomas.TomarTexto(35401)
        'COL_BancosSaldoInicial
        _grdBancos.DisplayLayout.Bands(0).Columns(COL_BancosSaldoInicial).Header.Caption = MitaVo.SoporteDeIdiomas.TomarTexto(34400)
        _grdBancos.DisplayLayout.Bands(0).Columns(COL_BancosSaldoInicial).Header.ToolTipText = MitaVo.SoporteDeIdiomas.TomarTexto(35402)
        'COL_BancosFechaInicial
        _grdBancos.DisplayLayout.Bands(0).Columns(COL_BancosFechaInicial).Header.Caption = MitaVo.SoporteDeIdiomas.TomarTexto(12010)
        _grdBancos.DisplayLayout.Bands(0).Columns(COL_BancosFechaInicial).Header.ToolTipText = MitaVo.SoporteDeIdiomas.TomarTexto(35403)
        'COL_BancosImporteActual
        _grdBancos.DisplayLayout.Bands(0).Columns(COL_BancosImporteActual).Header.Caption = MitaVo.SoporteDeIdiomas.TomarTexto(34401)
        _grdBancos.DisplayLayout.Bands(0).Columns(COL_BancosImporteActual).Header.ToolTipText = MitaVo.SoporteDeIdiomas.TomarTexto(35404)
        'COL_BancosPrimario
        _grdBancos.DisplayLayout.Bands(0).Columns(COL_BancosPrimario).Header.Caption = MitaVo.SoporteDeIdiomas.TomarTexto(34402)
        _grdBancos.DisplayLayout.Bands(0).Columns(COL_BancosPrimario).Header.ToolTipText = MitaVo.SoporteDeIdiomas.TomarTexto(35405)
        'COL_BancosNotas
        _grdBancos.DisplayLayout.Bands(0).Columns(COL_BancosNotas).Header.Caption = MitaVo.SoporteDeIdiomas.TomarTexto(12014)
        _grdBancos.DisplayLayout.Bands(0).Columns(COL_BancosNotas).Header.ToolTipText = MitaVo.SoporteDeIdiomas.TomarTexto(35412)
        ' Every row's Tag must hold an EntidadEntity. For a row without one, DirectCast yields
        ' Nothing and reading EsPrimariaEntidad throws.
        For Each indexRow In _grdBancos.Rows
            EntidadActual = DirectCast(indexRow.Tag, dcpe.EntidadEntity)
            indexRow.Cells(COL_BancosPrimario).Value = AA.ObtenerBooleanComoString(EntidadActual.EsPrimariaEntidad)
        Next

        ' The selector gets the same captions as the headers. The icon column was never added to
        ' the selector, so it has no entry here.
        _selectorColumnaBancos.LlevatTexto(COL_BancosNombre, MitaVo.SoporteDeIdiomas.TomarTexto(12015))
        _selectorColumnaBancos.LlevatTexto(COL_BancosSaldoInicial, MitaVo.SoporteDeIdiomas.TomarTexto(34400))
        _selectorColumnaBancos.LlevatTexto(COL_BancosFechaInicial, MitaVo.SoporteDeIdiomas.TomarTexto(12010))
        _selectorColumnaBancos.LlevatTexto(COL_BancosImporteActual, MitaVo.SoporteDeIdiomas.TomarTexto(34401))
        _selectorColumnaBancos.LlevatTexto(COL_BancosPrimario, MitaVo.SoporteDeIdiomas.TomarTexto(34402))
        _selectorColumnaBancos.LlevatTexto(COL_BancosNotas, MitaVo.SoporteDeIdiomas.TomarTexto(12014))


        'COL_CajasSimbolo
        _grdCajas.DisplayLayout.Bands(0).Columns(COL_CajasSimbolo).Header.ToolTipText = MitaVo.SoporteDeIdiomas.TomarTexto(35406)
        'COL_CajasNombre
        _grdCajas.DisplayLayout.Bands(0).Columns(COL_CajasNombre).Header.Caption = MitaVo.SoporteDeIdiomas.TomarTexto(12015)
        _grdCajas.DisplayLayout.Bands(0).Columns(COL_CajasNombre).Header.ToolTipText = MitaVo.SoporteDeIdiomas.TomarTexto(35407)
        'COL_CajasSaldoInicial
        _grdCajas.DisplayLayout.Bands(0).Columns(COL_CajasSaldoInicial).Header.Caption = MitaVo.SoporteDeIdiomas.TomarTexto(34400)
        _grdCajas.DisplayLayout.Bands(0).Columns(COL_CajasSaldoInicial).Header.ToolTipText = MitaVo.SoporteDeIdiomas.TomarTexto(35408)
        'COL_CajasFechaInicial
        _grdCajas.DisplayLayout.Bands(0).Columns(COL_CajasFechaInicial).Header.Caption = MitaVo.SoporteDeIdiomas.TomarTexto(12010)
        _grdCajas.DisplayLayout.Bands(0).Columns(COL_CajasFechaInicial).Header.ToolTipText = MitaVo.SoporteDeIdiomas.TomarTexto(35409)
        'COL_CajasImporteActual
        _grdCajas.DisplayLayout.Bands(0).Columns(COL_CajasImporteActual).Header.Caption = MitaVo.SoporteDeIdiomas.TomarTexto(34401)
        _grdCajas.DisplayLayout.Bands(0).Columns(COL_CajasImporteActual).Header.ToolTipText = MitaVo.SoporteDeIdiomas.TomarTexto(35410)
        'COL_CajasPrimario
        _grdCajas.DisplayLayout.Bands(0).Columns(COL_CajasPrimario).Header.Caption = MitaVo.SoporteDeIdiomas.TomarTexto(34402)
        _grdCajas.DisplayLayout.Bands(0).Columns(COL_CajasPrimario).Header.ToolTipText = MitaVo.SoporteDeIdiomas.TomarTexto(35405)
        'COL_CajasNotas
        _grdCajas.DisplayLayout.Bands(0).Columns(COL_CajasNotas).Header.Caption = MitaVo.SoporteDeIdiomas.TomarTexto(12014)
        _grdCajas.DisplayLayout.Bands(0).Columns(COL_CajasNotas).Header.ToolTipText = MitaVo.SoporteDeIdiomas.TomarTexto(35412)
        For Each indexRow In _grdCajas.Rows
            EntidadActual = DirectCast(indexRow.Tag, dcpe.EntidadEntity)
            indexRow.Cells(COL_CajasPrimario).Value = AA.ObtenerBooleanComoString(EntidadActual.EsPrimariaEntidad)
        Next

        _selectorColumnaCajas.LlevatTexto(COL_CajasNombre, MitaVo.SoporteDeIdiomas.TomarTexto(12015))
        _selectorColumnaCajas.LlevatTexto(COL_CajasSaldoInicial, MitaVo.SoporteDeIdiomas.TomarTexto(34400))
        _selectorColumnaCajas.LlevatTexto(COL_CajasFechaInicial, MitaVo.SoporteDeIdiomas.TomarTexto(12010))
        _selectorColumnaCajas.LlevatTexto(COL_CajasImporteActual, MitaVo.SoporteDeIdiomas.TomarTexto(34401))
        _selectorColumnaCajas.LlevatTexto(COL_CajasPrimario, MitaVo.SoporteDeIdiomas.TomarTexto(34402))
        _selectorColumnaCajas.LlevatTexto(COL_CajasNotas, MitaVo.SoporteDeIdiomas.TomarTexto(12014))

        'textos de las áreas colapsables
        LlevarTextsAreasColapsables()
    End Sub

    ''' <summary>
    ''' Reapplies presentation settings that depend on UsuarioConectado.AlturaDeLaFila: grid row
    ''' height, area header icon, minimized height and font, the grid's top margin inside its area,
    ''' and the icon column and cell icons. It ends with LlevarDimenciones because the minimized
    ''' heights feed the layout.
    ''' </summary>
    Private Sub LlevarEstiloTexto()
        Dim columnGrid As UltraGridColumn = Nothing
        Dim nroAlturaIconoParaColumna As Int32
        Dim IndexFila As UltraGridRow = Nothing

        nroAlturaIconoParaColumna = -1

        '*** Configurar los grids
        DA.GridSkinBase.LlevarGridAltura(_grdBancos)
        ctrlAreaColapsableBanco.IconoCabecera = AI.IconoParaAreaColapsable.ObtenerIconoParaEntidad(GE.enDBEntidadTipo.Banco, GP.SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)
        ' Minimized height is the grid header height plus 5 percent, rounded by CInt; a header of
        ' 20 gives 21. LlevarDimenciones adds this value to the box size of a minimized area.
        ctrlAreaColapsableBanco.AlturaMinimizado = CInt(DA.SchemaFuente.GridAlturaCabecera * 1.05)
        ctrlAreaColapsableBanco.FuenteCabecera = DA.SchemaFuente.FuenteAreaColapsable()

        DA.GridSkinBase.LlevarGridAltura(_grdCajas)
        ctrlAreaColapsableCaja.IconoCabecera = AI.IconoParaAreaColapsable.ObtenerIconoParaEntidad(GE.enDBEntidadTipo.Caja, GP.SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)
        ctrlAreaColapsableCaja.AlturaMinimizado = CInt(DA.SchemaFuente.GridAlturaCabecera * 1.05)
        ctrlAreaColapsableCaja.FuenteCabecera = DA.SchemaFuente.FuenteAreaColapsable()

        ' Small, Normal and High rows place the grid 2, 4 or 6 pixels below the area header. Any
        ' other value leaves the previous margin unchanged.
        Select Case GP.SistemaPreferencias.UsuarioConectado.AlturaDeLaFila
            Case GP.enAlturaDeLaFila.Pequeña
                ctrlAreaColapsableBanco.MargenControle = New Windows.Forms.Padding(0, 2, 0, 0)
                ctrlAreaColapsableCaja.MargenControle = New Windows.Forms.Padding(0, 2, 0, 0)
            Case GP.enAlturaDeLaFila.Normal
                ctrlAreaColapsableBanco.MargenControle = New Windows.Forms.Padding(0, 4, 0, 0)
                ctrlAreaColapsableCaja.MargenControle = New Windows.Forms.Padding(0, 4, 0, 0)
            Case GP.enAlturaDeLaFila.Alta
                ctrlAreaColapsableBanco.MargenControle = New Windows.Forms.Padding(0, 6, 0, 0)
                ctrlAreaColapsableCaja.MargenControle = New Windows.Forms.Padding(0, 6, 0, 0)
        End Select

        'grid Bancos: COL_BancosSimbolo
        nroAlturaIconoParaColumna = DA.SchemaFuente.GridAlturaCabecera
        ' Makes the icon column as wide as the grid header is tall. In both branches Width,
        ' MinWidth and MaxWidth end at that value; the branches differ only in whether MinWidth or
        ' MaxWidth is assigned first. The same target width is reused for the cash grid below.
        columnGrid = _grdBancos.DisplayLayout.Bands(0).Columns(COL_BancosSimbolo)
        If columnGrid.Width > nroAlturaIconoParaColumna Then
            columnGrid.MinWidth = nroAlturaIconoParaColumna
            columnGrid.MaxWidth = nroAlturaIconoParaColumna
            columnGrid.Width = nroAlturaIconoParaColumna
        Else
            columnGrid.MaxWidth = nroAlturaIconoParaColumna
            columnGrid.MinWidth = nroAlturaIconoParaColumna
            columnGrid.Width = nroAlturaIconoParaColumna
        End If
        columnGrid.Header.Appearance.Image = AI.IconoParaGrid.ObtenerIconoParaEntidadCabacera(GP.SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)
        ' Cell icons are regenerated for the current row height. The EntidadEntity in each row's
        ' Tag selects the icon, and the third argument 2 matches the one used by the reload
        ' methods.
        For Each IndexFila In _grdBancos.Rows
            IndexFila.Cells(COL_BancosSimbolo).Value = AI.IconoParaGrid.ObtenerIconoParaEntidad(DirectCast(IndexFila.Tag, dcpe.EntidadEntity), GP.SistemaPreferencias.UsuarioConectado.AlturaDeLaFila, 2)
        Next

        'grid Cajas: COL_CajasSimbolo
        columnGrid = _grdCajas.DisplayLayout.Bands(0).Columns(COL_CajasSimbolo)
        If columnGrid.Width > nroAlturaIconoParaColumna Then
            columnGrid.MinWidth = nroAlturaIconoParaColumna
            columnGrid.MaxWidth = nroAlturaIconoParaColumna
            columnGrid.Width = nroAlturaIconoParaColumna
        Else
            columnGrid.MaxWidth = nroAlturaIconoParaColumna
            columnGrid.MinWidth = nroAlturaIconoParaColumna
            columnGrid.Width = nroAlturaIconoParaColumna
        End If
        columnGrid.Header.Appearance.Image = AI.IconoParaGrid.ObtenerIconoParaEntidadCabacera(GP.SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)
        For Each IndexFila In _grdCajas.Rows
            IndexFila.Cells(COL_CajasSimbolo).Value = AI.IconoParaGrid.ObtenerIconoParaEntidad(DirectCast(IndexFila.Tag, dcpe.EntidadEntity), GP.SistemaPreferencias.UsuarioConectado.AlturaDeLaFila, 2)
        Next

        'Llevar dimenciones y redibujar este control
        LlevarDimenciones()
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Lays out both collapsible areas to fill the control. It hides them while resizing, computes
    ''' box heights from which area is minimized, has each area apply its new heights, shows them
    ''' again and returns focus to the area that had it, because hiding a control takes its focus
    ''' away.
    ''' </summary>
    Private Sub LlevarDimenciones()
        Dim bCtrlAreaColapsableBancoTieneFocus As Boolean = False
        Dim bCtrlAreaColapsableCajaTieneFocus As Boolean = False
        Dim bCtrlAreaColapsableBancoEsMinimizado As Boolean = False
        Dim bCtrlAreaColapsableCajaEsMinimizado As Boolean = False
        Dim alturaAreaColapsableBanco As Int32 = -1
        Dim alturaAreaColapsableCaja As Int32 = -1

        'definiendo si cada áreas tiene el foco
        bCtrlAreaColapsableBancoTieneFocus = ctrlAreaColapsableBanco.TieneFocus
        bCtrlAreaColapsableCajaTieneFocus = ctrlAreaColapsableCaja.TieneFocus

        'deshabilitando la visualización de las áreas colapsables
        ctrlAreaColapsableBanco.Visible = False
        ctrlAreaColapsableCaja.Visible = False

        bCtrlAreaColapsableBancoEsMinimizado = ctrlAreaColapsableBanco.EsMinimizado
        bCtrlAreaColapsableCajaEsMinimizado = ctrlAreaColapsableCaja.EsMinimizado

        'Refrezcando el fondo de plugIn
        _fondoDeControl.BackgroundClear()

        'definiendo las dimenciones del plugIn y encontrando los nuevas alturas para las áreas colapsables
        ctrlAreaColapsableBanco.Width = Me.Width - ctrlAreaColapsableBanco.Left * 2 + 1
        ctrlAreaColapsableCaja.Width = Me.Width - ctrlAreaColapsableBanco.Left * 2 + 1
        ' There are three cases, since _MinimizarCambiar reopens one area whenever both end up
        ' minimized. With Height 600 and a background Margin of 10, two open areas each get
        ' CInt((600 - 37) / 2) = CInt(281.5) = 282, rounded to even. With only the cash area
        ' minimized and a minimized height of 21, the cash area gets (52 - 10) * 2 + 21 = 105 and
        ' the bank area gets 600 - (20 + 105 + 17) = 458.
        If Not bCtrlAreaColapsableBancoEsMinimizado And Not bCtrlAreaColapsableCajaEsMinimizado Then
            'Definiendo altura para áreas maximisadas
            alturaAreaColapsableBanco = CInt((Me.Height - (_fondoDeControl.Margin * 2 + 17)) / 2)
            alturaAreaColapsableCaja = alturaAreaColapsableBanco
        ElseIf Not bCtrlAreaColapsableBancoEsMinimizado Then
            'definiendo alturas para el áreas activo
            alturaAreaColapsableCaja = CInt((52 - _fondoDeControl.Margin) * 2 + ctrlAreaColapsableCaja.AlturaMinimizado)
            alturaAreaColapsableBanco = CInt(Me.Height - (_fondoDeControl.Margin * 2 + alturaAreaColapsableCaja + 17))
        Else
            'definiendo alturas para el áreas activo
            alturaAreaColapsableBanco = CInt((52 - _fondoDeControl.Margin) * 2 + ctrlAreaColapsableBanco.AlturaMinimizado)
            alturaAreaColapsableCaja = CInt(Me.Height - (_fondoDeControl.Margin * 2 + alturaAreaColapsableBanco + 17))
        End If

        ' The first box spans the bank area's height from the top. The second box starts 17 pixels
        ' below the first one's height and runs to the bottom of the control.
        _fondoDeControl.BackgroundDefineBox(True, Me.Size, 0, alturaAreaColapsableBanco, 0, -1)
        _fondoDeControl.BackgroundDefineBox(True, Me.Size, 17 + alturaAreaColapsableBanco, -1, 0, -1)
        ' Maximized heights leave room for the box margins. With the 282 and Margin 10 from above,
        ' the bank area gets 282 - 84 = 198, the cash area starts at Top 70 + 282 = 352, and it
        ' gets 600 - (52 + 352) = 196.
        ctrlAreaColapsableBanco.AlturaMaximizado = CInt(alturaAreaColapsableBanco - (52 - _fondoDeControl.Margin) * 2)
        ctrlAreaColapsableCaja.Top = 70 + alturaAreaColapsableBanco
        ctrlAreaColapsableCaja.AlturaMaximizado = Me.Height - (52 + ctrlAreaColapsableCaja.Top)

        'llevar las dimenciones para el área colapsable
        ctrlAreaColapsableBanco.LlevarDimenciones(True)
        ctrlAreaColapsableCaja.LlevarDimenciones(True)

        'rehabilitando la visualización de las áreas colapsables
        ctrlAreaColapsableBanco.Visible = True
        ctrlAreaColapsableCaja.Visible = True

        'rehabilitar el foco
        If bCtrlAreaColapsableBancoTieneFocus Then
            ctrlAreaColapsableBanco.Focus()
        ElseIf bCtrlAreaColapsableCajaTieneFocus Then
            ctrlAreaColapsableCaja.Focus()
        End If

        'Redibujando
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Builds the area headers from per-type totals. ObtenerDescripcionEntidadPorTipo is called
    ''' once for banks and once for cash, as of the first moment of today, and fills the total,
    ''' primary count and primary balance variables, which start at -1, -1 and 0. Texts 34404 and
    ''' 34405 take those three values as arguments, with the balance formatted as money.
    ''' </summary>
    Private Sub LlevarTextsAreasColapsables()
        Dim nroTotalBancos As Int32 = -1
        Dim nroBancosPrimarios As Int32 = -1
        Dim saldoBancosPrimarios As Double = 0.0
        Dim nroTotalCajas As Int32 = -1
        Dim nroCajasPrimarios As Int32 = -1
        Dim saldoCajasPrimarios As Double = 0.0

        GE.SoporteEntidades.ObtenerDescripcionEntidadPorTipo(GP.SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa(), _
                GE.enDBEntidadTipo.Banco, _
                AC.ObtenerPrimerDelDia(Date.Today), _
                nroTotalBancos, _
                nroBancosPrimarios, _
                saldoBancosPrimarios)

        GE.SoporteEntidades.ObtenerDescripcionEntidadPorTipo(GP.SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa(), _
                GE.enDBEntidadTipo.Caja, _
                AC.ObtenerPrimerDelDia(Date.Today), _
                nroTotalCajas, _
                nroCajasPrimarios, _
                saldoCajasPrimarios)

        ctrlAreaColapsableBanco.TextoCabecera = _
            MitaVo.SoporteDeIdiomas.TomarTextoConArgs( _
            34404, _
            New String() {nroTotalBancos.ToString, nroBancosPrimarios.ToString, GP.PresentacionNumeros.GetDoubleAsMoneyString(saldoBancosPrimarios)})

        ctrlAreaColapsableCaja.TextoCabecera = _
            MitaVo.SoporteDeIdiomas.TomarTextoConArgs( _
            34405, _
            New String() {nroTotalCajas.ToString, nroCajasPrimarios.ToString, GP.PresentacionNumeros.GetDoubleAsMoneyString(saldoCajasPrimarios)})

    End Sub
#End Region

#Region " CDS "
    Private Sub _CDS_ActAL_ActDiaNuevo(ByVal data As Object)
        '*** Token GTPro
        _bPeriodoValido = ValidarPeriodoSistema()

        LlevarTextsAreasColapsables()
    End Sub

    ''' <summary>
    ''' A language change only rewrites texts; columns and rows are kept.
    ''' </summary>
    Private Sub _CDS_ActIdioma(ByVal data As Object)
        LlevarTexto()
    End Sub

    ''' <summary>
    ''' Performs a full refresh for a new user or company. It revalidates the period, rebuilds both
    ''' column sets from that company's field definitions, and reloads both grids without
    ''' reselection. LlevarTexto and LlevarEstiloTexto run last because they address the rebuilt
    ''' columns and rows.
    ''' </summary>
    Private Sub _CDS_ActUsuarioConectado_ActEmpresaCambiar(ByVal data As Object)
        '*** Token GTPro
        _bPeriodoValido = ValidarPeriodoSistema()

        InicializarGridColumnasBancos()
        InicializarGridColumnasCajas()
        ActualizarDataDelGridBancos(False)
        ActualizarDataDelGridCajas(False)
        LlevarTexto()
        LlevarEstiloTexto()
    End Sub

    ''' <summary>
    ''' The active bank's id is read first because InicializarGridColumnasBancos gives the grid a
    ''' new data source, which drops every row and the active row. Passing the id to the reload
    ''' selects the same entity again.
    ''' </summary>
    Private Sub _CDS_ModCampoDeUsusarioEntidadBanco(ByVal data As Object)
        Dim IdentidadActualEntidad As Int32 = -1

        If Not (_grdBancos.ActiveRow Is Nothing) Then
            IdentidadActualEntidad = DirectCast(_grdBancos.ActiveRow.Tag, dcpe.EntidadEntity).Identidad
        End If

        '*** Impacto sobre los Grids de la aplicación
        InicializarGridColumnasBancos()

        ActualizarDataDelGridBancos(True, IdentidadActualEntidad)
        LlevarTexto()
        LlevarEstiloTexto()
    End Sub

    ''' <summary>
    ''' Same steps as the bank handler, applied to the cash grid and its field definitions.
    ''' </summary>
    Private Sub _CDS_ModCampoDeUsusarioEntidadCaja(ByVal data As Object)
        Dim IdentidadActualEntidad As Int32 = -1

        If Not (_grdCajas.ActiveRow Is Nothing) Then
            IdentidadActualEntidad = DirectCast(_grdCajas.ActiveRow.Tag, dcpe.EntidadEntity).Identidad
        End If

        '*** Impacto sobre los Grids de la aplicación
        InicializarGridColumnasCajas()

        ActualizarDataDelGridCajas(True, IdentidadActualEntidad)
        LlevarTexto()
        LlevarEstiloTexto()
    End Sub

    ''' <summary>
    ''' The message data goes through CBool, so it must be convertible to Boolean. The new
    ''' PlugInPantallaAbierta value disables the actions and blocks Enter, Delete and double-click
    ''' in the grids.
    ''' </summary>
    Private Sub _CDS_ActPlugInPantallaAbierta(ByVal data As Object)
        PlugInPantallaAbierta = CBool(data)
        'Actualizando habilitación y tooltips para las herramientas
        ActualizarHabilitacionYTooltipsParaHerramientas()
    End Sub

    ''' <summary>
    ''' Reloads the grid without a selection first and the grid with the active row last. When the
    ''' cash grid reloads while a bank row is active, its reload keeps the bank selection; the bank
    ''' grid then reloads and reselects the saved id. If neither grid has an active row, both reload
    ''' with their own fallback rules.
    ''' </summary>
    Private Sub _CDS_LlevarGrids(ByVal data As Object)
        Dim iActivoItemID As Int32 = -1

        '*** Token GTPro
        _bPeriodoValido = ValidarPeriodoSistema()

        If Not (_grdBancos.ActiveRow Is Nothing) Then
            'Grid Bancos
            iActivoItemID = DirectCast(_grdBancos.ActiveRow.Tag, dcpe.EntidadEntity).Identidad
            ActualizarDataDelGridCajas(False)
            ActualizarDataDelGridBancos(True, iActivoItemID)
        ElseIf Not (_grdCajas.ActiveRow Is Nothing) Then
            'Grid Cajas
            iActivoItemID = DirectCast(_grdCajas.ActiveRow.Tag, dcpe.EntidadEntity).Identidad
            ActualizarDataDelGridBancos(False)
            ActualizarDataDelGridCajas(True, iActivoItemID)
        Else
            ActualizarDataDelGridBancos(False)
            ActualizarDataDelGridCajas(False)
        End If
        LlevarTexto()
    End Sub

    Private Sub _CDS_ModUsuarioActPermisos(ByVal data As Object)
        'Actualizando habilitación y tooltips para las herramientas
        ActualizarHabilitacionYTooltipsParaHerramientas()
    End Sub

    ''' <summary>
    ''' Presentation changes, such as row height, only restyle the grids and areas; rows are not
    ''' reloaded.
    ''' </summary>
    Private Sub _CDS_ModUsuarioActPresentacionVisual(ByVal data As Object)
        LlevarEstiloTexto()
    End Sub

#End Region

#Region " Actualizar habilitación y tooltips para las herramientas "
    ''' <summary>
    ''' Exits while the control is hidden or IsLoading is set; IsLoading is set throughout every
    ''' grid reload and column rebuild. Each reload calls this method again after clearing
    ''' IsLoading, so the skipped refreshes are made up. For each tool it computes visibility,
    ''' enablement, a tooltip and a message explaining why the tool is disabled, then passes them to
    ''' the base overload together with a shortcut key.
    ''' </summary>
    Protected Overrides Sub ActualizarHabilitacionYTooltipsParaHerramientas()
        Dim bHaySimbolos As Boolean = False
        Dim bHayEntidadSeleccionada As Boolean = False
        Dim bAllowVisualizar As Boolean = False
        Dim bMaxNroEntidades As Boolean = False
        Dim strTooltip As String = String.Empty
        Dim strMsgBox As String = String.Empty
        Dim usuario As GP.UsuarioConectado = Nothing

        'salir cuando no esta visible para el usuario
        If Not Me.EsVisible Or Me.IsLoading Then
            Exit Sub
        End If

        usuario = GP.SistemaPreferencias.UsuarioConectado
        ' Both flags cover both grids: there are rows when either grid has any, and there is a
        ' selection when either grid has an active row.
        bHaySimbolos = (_grdBancos.Rows.Count > 0) Or (_grdCajas.Rows.Count > 0)
        bHayEntidadSeleccionada = _
           (Not (_grdBancos.ActiveRow Is Nothing)) Or _
           (Not (_grdCajas.ActiveRow Is Nothing))

        ' Add is blocked only when both counts, each made with the last argument True, reach 99.
        ' For example, 99 banks and 5 cash entities still allow Add, while 99 of each disable it
        ' and show text 35600.
        bMaxNroEntidades = _
            GE.SoporteEntidades.ObtenerEntidadContarParaEntidadTipo( _
                GP.SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, _
                GE.enDBEntidadTipo.Banco, True) >= 99
        bMaxNroEntidades = bMaxNroEntidades And _
            GE.SoporteEntidades.ObtenerEntidadContarParaEntidadTipo( _
                GP.SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, _
                GE.enDBEntidadTipo.Caja, True) >= 99

        'Nueva
        If usuario.UsuarioTienePermisos(GE.enDBUsuarioPermiso.Modificar_EstructuraDeLaAplicacion) Or _
            usuario.UsuarioTienePermisos(GE.enDBUsuarioPermiso.Parametrizar_EstructuraDeLaAplicacion) Then
            ' Add is available to users who may either modify or parametrize the structure.
            ' Without either permission the tool is hidden and disabled with empty texts. When
            ' both conditions hold, the open-screen message is shown rather than the limit
            ' message.
            bAllowVisualizar = True
            PermiteAgregar = (Not PlugInPantallaAbierta) And (Not bMaxNroEntidades)

            strTooltip = MitaVo.SoporteDeIdiomas.TomarTexto(34201)
            strMsgBox = String.Empty
            If PlugInPantallaAbierta Then
                strMsgBox = MitaVo.SoporteDeIdiomas.TomarTexto(14000)
            ElseIf bMaxNroEntidades Then
                strMsgBox = MitaVo.SoporteDeIdiomas.TomarTexto(35600)
            End If
        Else
            bAllowVisualizar = False
            PermiteAgregar = False
            strTooltip = String.Empty
            strMsgBox = String.Empty
        End If
        ActualizarHabilitacionYTooltipsParaHerramientas( _
            HER_EntidadesAgregar, _
            bAllowVisualizar, _
            PermiteAgregar, _
            strTooltip, strMsgBox, _
            Shortcut.F3)

        'Editar
        If usuario.UsuarioTienePermisos(GE.enDBUsuarioPermiso.Modificar_EstructuraDeLaAplicacion) Then
            bAllowVisualizar = True
            PermiteEditar = (Not PlugInPantallaAbierta) And bHaySimbolos And bHayEntidadSeleccionada

            strTooltip = MitaVo.SoporteDeIdiomas.TomarTexto(34202)
            strMsgBox = String.Empty
            ' The disabled-state message is chosen in a fixed order: no rows (14001), then no
            ' selection (14002), then an open screen (14000). Delete, View and View logs use the
            ' same order.
            If Not bHaySimbolos Then
                strMsgBox = MitaVo.SoporteDeIdiomas.TomarTexto(14001)
            ElseIf Not bHayEntidadSeleccionada Then
                strMsgBox = MitaVo.SoporteDeIdiomas.TomarTexto(14002)
            ElseIf PlugInPantallaAbierta Then
                strMsgBox = MitaVo.SoporteDeIdiomas.TomarTexto(14000)
            End If
        Else
            bAllowVisualizar = False
            PermiteEditar = False
            strTooltip = String.Empty
            strMsgBox = String.Empty
        End If
        ActualizarHabilitacionYTooltipsParaHerramientas( _
            HER_EntidadesEditar, _
            bAllowVisualizar, _
            PermiteEditar, _
            strTooltip, strMsgBox, _
            Shortcut.F2)

        'Eliminar
        If usuario.UsuarioTienePermisos(GE.enDBUsuarioPermiso.Modificar_EstructuraDeLaAplicacion) Then
            bAllowVisualizar = True
            PermiteEliminar = (Not PlugInPantallaAbierta) And bHaySimbolos And bHayEntidadSeleccionada

            strTooltip = MitaVo.SoporteDeIdiomas.TomarTexto(34203)
            strMsgBox = String.Empty
            If Not bHaySimbolos Then
                strMsgBox = MitaVo.SoporteDeIdiomas.TomarTexto(14001)
            ElseIf Not bHayEntidadSeleccionada Then
                strMsgBox = MitaVo.SoporteDeIdiomas.TomarTexto(14002)
            ElseIf PlugInPantallaAbierta Then
                strMsgBox = MitaVo.SoporteDeIdiomas.TomarTexto(14000)
            End If
        Else
            bAllowVisualizar = False
            PermiteEliminar = False
            strTooltip = String.Empty
            strMsgBox = String.Empty
        End If
        ActualizarHabilitacionYTooltipsParaHerramientas( _
            HER_EntidadesEliminar, _
            bAllowVisualizar, _
            PermiteEliminar, _
            strTooltip, strMsgBox, _
            Shortcut.F4)

        'Visualizar
        If Not usuario.UsuarioTienePermisos(GE.enDBUsuarioPermiso.Modificar_EstructuraDeLaAplicacion) Then
            ' View is offered only to users without the modify permission, the opposite of Edit
            ' and Delete, so each user gets exactly one of Edit or View. Both use F2, and Enter
            ' and double-click try Edit first.
            bAllowVisualizar = True
            PermiteVisualizar = (Not PlugInPantallaAbierta) And bHaySimbolos And bHayEntidadSeleccionada

            strTooltip = MitaVo.SoporteDeIdiomas.TomarTexto(34204)
            strMsgBox = String.Empty
            If Not bHaySimbolos Then
                strMsgBox = MitaVo.SoporteDeIdiomas.TomarTexto(14001)
            ElseIf Not bHayEntidadSeleccionada Then
                strMsgBox = MitaVo.SoporteDeIdiomas.TomarTexto(14002)
            ElseIf PlugInPantallaAbierta Then
                strMsgBox = MitaVo.SoporteDeIdiomas.TomarTexto(14000)
            End If
        Else
            bAllowVisualizar = False
            PermiteVisualizar = False
            strTooltip = String.Empty
            strMsgBox = String.Empty
        End If
        ActualizarHabilitacionYTooltipsParaHerramientas( _
            HER_EntidadesVisualizar, _
            bAllowVisualizar, _
            PermiteVisualizar, _
            strTooltip, strMsgBox, _
            Shortcut.F2)

        'Visualizar logs
        If usuario.UsuarioTienePermisos(GE.enDBUsuarioPermiso.ReportesChangeLog_Generar) Then
            ' Log viewing depends only on the change-log report permission, regardless of the
            ' structure permissions.
            bAllowVisualizar = True
            PermiteVisualizarLogs = (Not PlugInPantallaAbierta) And bHaySimbolos And bHayEntidadSeleccionada

            strTooltip = MitaVo.SoporteDeIdiomas.TomarTexto(34205)
            strMsgBox = String.Empty
            If Not bHaySimbolos Then
                strMsgBox = MitaVo.SoporteDeIdiomas.TomarTexto(14001)
            ElseIf Not bHayEntidadSeleccionada Then
                strMsgBox = MitaVo.SoporteDeIdiomas.TomarTexto(14002)
            ElseIf PlugInPantallaAbierta Then
                strMsgBox = MitaVo.SoporteDeIdiomas.TomarTexto(14000)
            End If
        Else
            bAllowVisualizar = False
            PermiteVisualizarLogs = False
            strTooltip = String.Empty
            strMsgBox = String.Empty
        End If
        ActualizarHabilitacionYTooltipsParaHerramientas( _
            HER_EntidadesVisualizarLogs, _
            bAllowVisualizar, _
            PermiteVisualizarLogs, _
            strTooltip, strMsgBox, _
            Shortcut.F7)

        'Mostrar activos
        If usuario.UsuarioTienePermisos(GE.enDBUsuarioPermiso.Modificar_EstructuraDeLaAplicacion) Or _
            usuario.UsuarioTienePermisos(GE.enDBUsuarioPermiso.Parametrizar_EstructuraDeLaAplicacion) Then
            ' For permitted users the show-active toggle is always enabled. Only its tooltip
            ' follows _bMostrarActivosChecked: 34206 when checked and 34207 when not.
            bAllowVisualizar = True
            PermiteMostrarOcultar = True

            strMsgBox = String.Empty
            If _bMostrarActivosChecked Then
                strTooltip = MitaVo.SoporteDeIdiomas.TomarTexto(34206)
            Else
                strTooltip = MitaVo.SoporteDeIdiomas.TomarTexto(34207)
            End If
        Else
            bAllowVisualizar = False
            PermiteMostrarOcultar = False
            strTooltip = String.Empty
            strMsgBox = String.Empty
        End If
        ActualizarHabilitacionYTooltipsParaHerramientas( _
            HER_EntidadesMostrarActivos, _
            bAllowVisualizar, _
            PermiteMostrarOcultar, _
            strTooltip, strMsgBox, _
            Shortcut.F12)

        'Reporte
        If usuario.UsuarioTienePermisos(GE.enDBUsuarioPermiso.ReportesDeCtasBalances_Generar) Then
            ' The report needs neither rows nor a selection, only the balance report permission
            ' and no open screen. The period check happens later, in ManejarEntidadesReporte.
            bAllowVisualizar = True
            PermiteReporte = Not PlugInPantallaAbierta

            strTooltip = MitaVo.SoporteDeIdiomas.TomarTexto(34208)
            strMsgBox = String.Empty
            If PlugInPantallaAbierta Then strMsgBox = MitaVo.SoporteDeIdiomas.TomarTexto(14000)
        Else
            bAllowVisualizar = False
            PermiteReporte = False
            strTooltip = String.Empty
            strMsgBox = String.Empty
        End If
        ActualizarHabilitacionYTooltipsParaHerramientas( _
            HER_EntidadesReporte, _
            bAllowVisualizar, _
            PermiteReporte, _
            strTooltip, strMsgBox, _
            Shortcut.F6)
    End Sub
#End Region

#Region " ToolBar "

    ''' <summary>
    ''' The base class calls this with the key of the activated tool. Keys not listed here are
    ''' ignored.
    ''' </summary>
    Protected Overrides Sub HerramientaActivada(ByVal strNombreDeHerramienta As String)
        Select Case strNombreDeHerramienta
            Case HER_EntidadesAgregar
                ManejarEntidadAgregar()

            Case HER_EntidadesEditar
                ManejarEntidadEditar()

            Case HER_EntidadesEliminar
                ManejarEntidadEliminar()

            Case HER_EntidadesVisualizar
                ManejarEntidadVisualizar()

            Case HER_EntidadesVisualizarLogs
                ManejarEntidadVisualizarLogs()

            Case HER_EntidadesMostrarActivos
                ManejarEntidadMostrarActivos()

            Case HER_EntidadesReporte
                ManejarEntidadesReporte()

        End Select

    End Sub

    ''' <summary>
    ''' Every dialog action follows the same steps: create the form, show it owned by this control,
    ''' record the action, hook FormClosed and broadcast PlugInPantallaAbierta_Cambiar with True.
    ''' _FormClosed removes the hook and broadcasts False.
    ''' </summary>
    Private Sub ManejarEntidadAgregar()
        _frmActualPantalla = New DN.frmEntidadAgregarEditarVisualizar(DA.IBackgroundSkinBase.enModoPantalla.Agregar)
        _frmActualPantalla.Show(Me)
        _actualPantallaAccion = enActualPantallaAccion.Agregar

        AddHandler _frmActualPantalla.FormClosed, AddressOf _FormClosed

        'Enviando CDS
        _CDSEnviar(GP.enCDS.PlugInPantallaAbierta_Cambiar, True, True)
    End Sub

    ''' <summary>
    ''' The bank row wins if both grids report an active row. With neither, nothing opens and no
    ''' message is sent.
    ''' </summary>
    Private Sub ManejarEntidadEditar()
        If _grdBancos.ActiveRow IsNot Nothing _
         Or _grdCajas.ActiveRow IsNot Nothing Then

            If _grdBancos.ActiveRow IsNot Nothing Then
                _frmActualPantalla = New _
                    DN.frmEntidadAgregarEditarVisualizar(DA.IBackgroundSkinBase.enModoPantalla.Editar, _
                        DirectCast(_grdBancos.ActiveRow.Tag, dcpe.EntidadEntity))
            Else
                _frmActualPantalla = New _
                    DN.frmEntidadAgregarEditarVisualizar(DA.IBackgroundSkinBase.enModoPantalla.Editar, _
                        DirectCast(_grdCajas.ActiveRow.Tag, dcpe.EntidadEntity))
            End If

            _frmActualPantalla.Show(Me)
            _actualPantallaAccion = enActualPantallaAccion.Editar

            AddHandler _frmActualPantalla.FormClosed, AddressOf _FormClosed

            'Enviando CDS
            _CDSEnviar(GP.enCDS.PlugInPantallaAbierta_Cambiar, True, True)
        End If
    End Sub

    ''' <summary>
    ''' Chooses one of three dialogs before anything is deleted. If the combined bank and cash count
    ''' (last argument False) is 1 or less and the entity is active, an error refuses the delete.
    ''' Otherwise, an entity with no entries gets a Yes/No/Cancel warning, and one with entries gets
    ''' an error. Only the warning offers a Yes answer, which FormClosedEliminarEntidad requires.
    ''' </summary>
    Private Sub ManejarEntidadEliminar()
        Dim entidadBorrar As dcpe.EntidadEntity = Nothing
        Dim nroEntidadesTotales As Int32
        Dim MsgPantalla As String = String.Empty

        nroEntidadesTotales = -1

        If _grdBancos.ActiveRow IsNot Nothing _
         Or _grdCajas.ActiveRow IsNot Nothing Then

            If _grdBancos.ActiveRow IsNot Nothing Then
                entidadBorrar = DirectCast(_grdBancos.ActiveRow.Tag, dcpe.EntidadEntity)
            Else
                entidadBorrar = DirectCast(_grdCajas.ActiveRow.Tag, dcpe.EntidadEntity)
            End If

            nroEntidadesTotales = _
                GE.SoporteEntidades.ObtenerEntidadContarParaEntidadTipo( _
                    GP.SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, _
                    GE.enDBEntidadTipo.Banco, False)
            nroEntidadesTotales = nroEntidadesTotales + _
                GE.SoporteEntidades.ObtenerEntidadContarParaEntidadTipo( _
                    GP.SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, _
                    GE.enDBEntidadTipo.Caja, False)
            ' Example: with one bank and no cash entities the total is 1, so deleting that bank
            ' while it is active is refused. An inactive entity goes on to the entry check
            ' instead.
            If (nroEntidadesTotales <= 1) And entidadBorrar.EsActivoEntidad Then
                MsgPantalla = MitaVo.SoporteDeIdiomas.TomarTexto(35601)
                _frmActualPantalla = New DN.frmMsgBox(MitaVo.SoporteDeIdiomas.TomarTexto(34203), MsgPantalla, DN.frmMsgBox.enMsgBoxTipo.Error, DN.frmMsgBox.enMsgBoxBotones.OK)
            ElseIf GE.SoporteEntidades.ObtenerNroApuntesPorEntidad(entidadBorrar.Identidad) = 0 Then
                MsgPantalla = MitaVo.SoporteDeIdiomas.TomarTextoConArgs( _
                            35602, _
                            New String() {entidadBorrar.NombreEntidad.Trim})
                _frmActualPantalla = New DN.frmMsgBox(MitaVo.SoporteDeIdiomas.TomarTexto(34203), MsgPantalla, DN.frmMsgBox.enMsgBoxTipo.Warning, DN.frmMsgBox.enMsgBoxBotones.YesNoCancelar)
            Else
                MsgPantalla = MitaVo.SoporteDeIdiomas.TomarTextoConArgs( _
                            35603, _
                            New String() {entidadBorrar.NombreEntidad.Trim})
                _frmActualPantalla = New DN.frmMsgBox(MitaVo.SoporteDeIdiomas.TomarTexto(34203), MsgPantalla, DN.frmMsgBox.enMsgBoxTipo.Error, DN.frmMsgBox.enMsgBoxBotones.OK)
            End If
            ' The entity travels in the dialog's Tag, so FormClosedEliminarEntidad can read it
            ' back even if the grid selection changes while the dialog is open.
            _frmActualPantalla.Tag = entidadBorrar

            _frmActualPantalla.Show(Me)
            _actualPantallaAccion = enActualPantallaAccion.Eliminar

            AddHandler _frmActualPantalla.FormClosed, AddressOf _FormClosed

            'Enviando CDS
            _CDSEnviar(GP.enCDS.PlugInPantallaAbierta_Cambiar, True, True)
        End If

    End Sub

    Private Sub ManejarEntidadVisualizar()
        If _grdBancos.ActiveRow IsNot Nothing _
         Or _grdCajas.ActiveRow IsNot Nothing Then

            If _grdBancos.ActiveRow IsNot Nothing Then
                _frmActualPantalla = New _
                    DN.frmEntidadAgregarEditarVisualizar(DA.IBackgroundSkinBase.enModoPantalla.Visualizar, _
                        DirectCast(_grdBancos.ActiveRow.Tag, dcpe.EntidadEntity))
            Else
                _frmActualPantalla = New _
                    DN.frmEntidadAgregarEditarVisualizar(DA.IBackgroundSkinBase.enModoPantalla.Visualizar, _
                        DirectCast(_grdCajas.ActiveRow.Tag, dcpe.EntidadEntity))
            End If

            _frmActualPantalla.Show(Me)
            _actualPantallaAccion = enActualPantallaAccion.Visualizar

            AddHandler _frmActualPantalla.FormClosed, AddressOf _FormClosed

            'Enviando CDS
            _CDSEnviar(GP.enCDS.PlugInPantallaAbierta_Cambiar, True, True)
        End If
    End Sub

    ''' <summary>
    ''' The log dialog receives the entity's id and the Entidad change-log area. Its closing needs
    ''' no follow-up in _FormClosed.
    ''' </summary>
    Private Sub ManejarEntidadVisualizarLogs()
        If _grdBancos.ActiveRow IsNot Nothing _
         Or _grdCajas.ActiveRow IsNot Nothing Then

            If _grdBancos.ActiveRow IsNot Nothing Then
                _frmActualPantalla = _
                        New DN.frmLogsVisualizar(GE.enDBChangeLogArea.Entidad, DirectCast(_grdBancos.ActiveRow.Tag, dcpe.EntidadEntity).Identidad, True)
            Else
                _frmActualPantalla = _
                        New DN.frmLogsVisualizar(GE.enDBChangeLogArea.Entidad, DirectCast(_grdCajas.ActiveRow.Tag, dcpe.EntidadEntity).Identidad, True)
            End If

            _frmActualPantalla.Show(Me)
            _actualPantallaAccion = enActualPantallaAccion.VisualizarLogs

            AddHandler _frmActualPantalla.FormClosed, AddressOf _FormClosed

            'Enviando CDS
            _CDSEnviar(GP.enCDS.PlugInPantallaAbierta_Cambiar, True, True)
        End If
    End Sub

    ''' <summary>
    ''' Reads the toggle state from the toolbar button. The same flag filters both entity queries
    ''' and picks the tooltip. Errors are reported, and the cursor is always restored.
    ''' </summary>
    Private Sub ManejarEntidadMostrarActivos()
        Dim iActivoItemID As Int32 = -1

        Me.Cursor = Cursors.WaitCursor

        Try
            ' The tool is found by key in the first toolbar and cast to StateButtonTool. Any
            ' failure here or in the reloads goes to the Catch below.
            _bMostrarActivosChecked = _
                CType(ToolBar.Toolbars(0).Tools( _
                    HER_EntidadesMostrarActivos), StateButtonTool).Checked

            ' Uses the same reselection order as _CDS_LlevarGrids: the grid holding the active row
            ' is reloaded last, with its saved id.
            If _grdBancos.ActiveRow IsNot Nothing Then
                'Grid Bancos
                iActivoItemID = DirectCast(_grdBancos.ActiveRow.Tag, dcpe.EntidadEntity).Identidad
                ActualizarDataDelGridCajas(False)
                ActualizarDataDelGridBancos(True, iActivoItemID)
            ElseIf _grdCajas.ActiveRow IsNot Nothing Then
                'Grid Cajas
                iActivoItemID = DirectCast(_grdCajas.ActiveRow.Tag, dcpe.EntidadEntity).Identidad
                ActualizarDataDelGridBancos(False)
                ActualizarDataDelGridCajas(True, iActivoItemID)
            Else
                ActualizarDataDelGridBancos(False)
                ActualizarDataDelGridCajas(False)
            End If

            LlevarTexto()
        Catch ex As Exception
            ' A failed reload can leave IsLoading True, which would make every tool refresh exit
            ' early. It is therefore cleared before the tools are refreshed and the innermost
            ' exception message is shown.
            IsLoading = False
            ActualizarHabilitacionYTooltipsParaHerramientas()
            DN.AyudaPantalla.MostrarMensajeModal( _
               Me, _
               HeaderName, "Error: " & TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex), _
               DN.frmMsgBox.enMsgBoxTipo.Critico, DN.frmMsgBox.enMsgBoxBotones.OK, "", "", "")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' When _bPeriodoValido is False, a message built from texts 81615 and 81622 is shown instead
    ''' of the report, and the action is Nada, so closing it triggers no follow-up. In both cases
    ''' FormClosed is hooked and the open-screen message is sent.
    ''' </summary>
    Private Sub ManejarEntidadesReporte()
        If Not _bPeriodoValido Then
            _frmActualPantalla = _
                New DN.frmMsgBox( _
                    MitaVo.SoporteDeIdiomas.TomarTexto(80200), _
                    MitaVo.SoporteDeIdiomas.TomarTexto(81615) & " " & _
                    MitaVo.SoporteDeIdiomas.TomarTexto(81622), _
                    DN.frmMsgBox.enMsgBoxTipo.Error, DN.frmMsgBox.enMsgBoxBotones.OK)
            _frmActualPantalla.Show(Me)
            _actualPantallaAccion = enActualPantallaAccion.Nada
        Else
            ' The report form is opened in Reporte view mode for
            ' SistemaPreferencias.ActualPeriodo.
            _frmActualPantalla = New DN.frmReporteEntidades(DN.frmReporteEntidades.enVistaTipo.Reporte, GP.SistemaPreferencias.ActualPeriodo)
            _frmActualPantalla.Show(Me)
            _actualPantallaAccion = enActualPantallaAccion.Reporte
        End If

        AddHandler _frmActualPantalla.FormClosed, AddressOf _FormClosed

        'Enviando CDS
        _CDSEnviar(GP.enCDS.PlugInPantallaAbierta_Cambiar, True, True)
    End Sub

    ''' <summary>
    ''' Unhooks itself first, then runs the follow-up while _frmActualPantalla still refers to the
    ''' closing form, because the add/edit and delete follow-ups read its result and Tag. Only after
    ''' that is the form disposed and cleared, and the False broadcast re-enables the actions.
    ''' </summary>
    Private Sub _FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        'dando de baja el evento para la pantalla actual
        RemoveHandler _frmActualPantalla.FormClosed, AddressOf _FormClosed

        Select Case _actualPantallaAccion
            Case enActualPantallaAccion.Agregar
                FormClosedAgregarEditarEntidad()
            Case enActualPantallaAccion.Editar
                FormClosedAgregarEditarEntidad()
            Case enActualPantallaAccion.Eliminar
                FormClosedEliminarEntidad()
        End Select

        _frmActualPantalla.Dispose()
        _frmActualPantalla = Nothing

        'Enviando CDS
        _CDSEnviar(GP.enCDS.PlugInPantallaAbierta_Cambiar, False, True)
    End Sub

    ''' <summary>
    ''' Runs for both Add and Edit. Only AceptarCerrar counts: the grid matching the saved entity's
    ''' type is reloaded with that entity selected, and if no entity is returned both grids reload.
    ''' It then broadcasts Entidad_Agregar_Fin and Al_AP_Nuevo with the Entidad change-log area in
    ''' both cases.
    ''' </summary>
    Private Sub FormClosedAgregarEditarEntidad()
        Dim frmActualPantalla As DN.frmEntidadAgregarEditarVisualizar = Nothing

        frmActualPantalla = DirectCast(_frmActualPantalla, DN.frmEntidadAgregarEditarVisualizar)

        'revisar valor retornado
        If frmActualPantalla.ResultadoDePantalla = DN.enResultadoDePantalla.AceptarCerrar Then
            If frmActualPantalla.Entidad IsNot Nothing Then
                Select Case frmActualPantalla.Entidad.IdentidadTipo
                    Case GE.enDBEntidadTipo.Banco
                        ActualizarDataDelGridBancos(True, frmActualPantalla.Entidad.Identidad)
                    Case GE.enDBEntidadTipo.Caja
                        ActualizarDataDelGridCajas(True, frmActualPantalla.Entidad.Identidad)
                End Select
            Else
                ActualizarDataDelGridBancos(False)
                ActualizarDataDelGridCajas(False)
            End If

            'Enviar CDSs
            _CDSEnviar(GP.enCDS.Entidad_Agregar_Fin, Nothing, True)
            _CDSEnviar(GP.enCDS.Al_AP_Nuevo, GE.enDBChangeLogArea.Entidad, True)
        End If
    End Sub

    ''' <summary>
    ''' Deletes only after a Yes answer, and counts the entity's entries again at that moment. If
    ''' entries now exist, nothing is deleted and the grid of its type is just reloaded. After a
    ''' delete, LlevarFechaSaldoInicial runs on the selected company, the grid reloads and the same
    ''' two messages as after an add are sent.
    ''' </summary>
    Private Sub FormClosedEliminarEntidad()
        Dim bBorrarBanco As Boolean
        Dim entidadBorrar As dcpe.EntidadEntity = Nothing
        Dim MsgPantalla As String = String.Empty

        bBorrarBanco = False

        'revisar valor retornado
        If DirectCast(_frmActualPantalla, DN.IPantallaStandard).ResultadoDePantalla = DN.enResultadoDePantalla.Si Then
            entidadBorrar = DirectCast(_frmActualPantalla.Tag, dcpe.EntidadEntity)
            ' The type is read before deletion, so the matching grid can still be reloaded
            ' afterwards, including in the Catch.
            bBorrarBanco = (entidadBorrar.IdentidadTipo = GE.enDBEntidadTipo.Banco)

            Try
                'eliminar sólo si no existen apuntes asociados
                If GE.SoporteEntidades.ObtenerNroApuntesPorEntidad(entidadBorrar.Identidad) = 0 Then
                    GE.SoporteEntidades.EliminarEntidad(entidadBorrar)

                    GP.SistemaPreferencias.EmpresaSeleccionada.LlevarFechaSaldoInicial()

                    If bBorrarBanco Then
                        ActualizarDataDelGridBancos(False)
                    Else
                        ActualizarDataDelGridCajas(False)
                    End If

                    'Enviar CDSs
                    _CDSEnviar(GP.enCDS.Entidad_Agregar_Fin, Nothing, True)
                    _CDSEnviar(GP.enCDS.Al_AP_Nuevo, GE.enDBChangeLogArea.Entidad, True)
                Else
                    If bBorrarBanco Then
                        ActualizarDataDelGridBancos(False)
                    Else
                        ActualizarDataDelGridCajas(False)
                    End If
                End If
            Catch ex As Exception
                ' Any failure during delete or reload shows a critical message and then
                ' reloads the grid so a completed delete is shown.
                MsgPantalla = System.Environment.NewLine & System.Environment.NewLine & _
                    TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
                DN.AyudaPantalla.MostrarMensajeModal( _
                   Me, _
                   "Eliminar Entidad", "No es posible eliminar la entidad. Error: " & entidadBorrar.NombreEntidad & MsgPantalla, _
                   DN.frmMsgBox.enMsgBoxTipo.Critico, DN.frmMsgBox.enMsgBoxBotones.OK, "", "", "")
                ' The reload inside the Catch has its own guard. If it fails as well, IsLoading is
                ' reset so later tool refreshes do not keep exiting early.
                Try
                    If bBorrarBanco Then
                        ActualizarDataDelGridBancos(False)
                    Else
                        ActualizarDataDelGridCajas(False)
                    End If
                Catch
                    IsLoading = False
                End Try
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Every resize recomputes the whole layout through LlevarDimenciones.
    ''' </summary>
    Private Sub _resize(ByVal sender As Object, ByVal e As EventArgs)
        LlevarDimenciones()
    End Sub

    ''' <summary>
    ''' Raised after an area changes its minimized state. If both areas are now minimized, the other
    ''' area is reopened. For example, minimizing the bank area while the cash area is minimized
    ''' reopens the cash area.
    ''' </summary>
    Private Sub _MinimizarCambiar(ByVal sender As DC.DALNENIAAreaColapsable, ByVal bEsMinimizado As Boolean)
        'evita minimizar los dos controles
        If ctrlAreaColapsableBanco.EsMinimizado And ctrlAreaColapsableCaja.EsMinimizado Then
            If sender Is ctrlAreaColapsableBanco Then
                ctrlAreaColapsableCaja.EsMinimizado = False
            Else
                ctrlAreaColapsableBanco.EsMinimizado = False
            End If
        End If

        LlevarDimenciones()
    End Sub
#End Region

#Region " Grids "
    ''' <summary>
    ''' Runs before either grid activates a row, once construction has set EsInicializar. It
    ''' repaints _rowUltimoActivo in normal colours, then paints the new row in active colours,
    ''' records it and clears the other grid's active row. Amounts use black, or white on the active
    ''' row, unless their cell Tag is negative, in which case they keep the user's negative colour.
    ''' Exceptions are caught and ignored.
    ''' </summary>
    Private Sub _gridBeforeRowActivate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.RowEventArgs)
        Dim colorRemanentesNegativos As System.Drawing.Color = Nothing
        Dim iNroIndex As Int32 = -1
        Dim indexRow As UltraGridRow = Nothing
        Dim usuario As GP.UsuarioConectado = Nothing

        If EsInicializar Then
            ' primera ves que se ejecuta el metodo 
            ' no se necesita anular el color de la fila

            usuario = GP.SistemaPreferencias.UsuarioConectado
            'obteniendo el color para los remanentes negativos
            colorRemanentesNegativos = usuario.ColorParaRemanentesNegativos

            Try
                ' A row dropped by a reload belongs to neither grid and is not reset.
                If _rowUltimoActivo IsNot Nothing AndAlso (_grdBancos.Rows.Contains(_rowUltimoActivo) Or _grdCajas.Rows.Contains(_rowUltimoActivo)) Then
                    'desactivando la ultima fila activada
                    indexRow = _rowUltimoActivo
                    If _grdBancos.Rows.Contains(indexRow) Then
                        'grid Bancos
                        indexRow.Cells(COL_BancosNombre).Appearance.ForeColor = Black
                        ' Colour is decided by the raw Double in the cell Tag, not the formatted
                        ' text. A Tag of 0 or above gives black, and a Tag of -50 gives the
                        ' negative colour.
                        indexRow.Cells(COL_BancosSaldoInicial).Appearance.ForeColor = _
                            CType(IIf(CDbl(indexRow.Cells(COL_BancosSaldoInicial).Tag) >= 0, _
                                Black, colorRemanentesNegativos), System.Drawing.Color)
                        indexRow.Cells(COL_BancosFechaInicial).Appearance.ForeColor = Black
                        indexRow.Cells(COL_BancosImporteActual).Appearance.ForeColor = _
                            CType(IIf(CDbl(indexRow.Cells(COL_BancosImporteActual).Tag) >= 0, _
                                Black, colorRemanentesNegativos), System.Drawing.Color)
                        indexRow.Cells(COL_BancosPrimario).Appearance.ForeColor = Black
                        ' Builds keys from colBancosCampoDeUsuario1 up to the field count,
                        ' matching user-field columns numbered from 1.
                        For iNroIndex = 1 To _iNroCamposUsuariosBanco
                            indexRow.Cells(COL_BancosCampoDeUsuario & iNroIndex.ToString).Appearance.ForeColor = Black
                        Next
                    Else
                        'grid Cajas
                        indexRow.Cells(COL_CajasNombre).Appearance.ForeColor = Black
                        indexRow.Cells(COL_CajasSaldoInicial).Appearance.ForeColor = _
                            CType(IIf(CDbl(indexRow.Cells(COL_CajasSaldoInicial).Tag) >= 0, _
                                Black, colorRemanentesNegativos), System.Drawing.Color)
                        indexRow.Cells(COL_CajasFechaInicial).Appearance.ForeColor = Black
                        indexRow.Cells(COL_CajasImporteActual).Appearance.ForeColor = _
                            CType(IIf(CDbl(indexRow.Cells(COL_CajasImporteActual).Tag) >= 0, _
                                Black, colorRemanentesNegativos), System.Drawing.Color)
                        indexRow.Cells(COL_CajasPrimario).Appearance.ForeColor = Black
                        For iNroIndex = 1 To _iNroCamposUsuariosCaja
                            indexRow.Cells(COL_CajasCampoDeUsuario & iNroIndex.ToString).Appearance.ForeColor = Black
                        Next
                    End If
                End If

                'activar la fila
                If e.Row IsNot Nothing Then
                    indexRow = e.Row
                    If DirectCast(sender, Infragistics.Win.UltraWinGrid.UltraGrid) Is _grdBancos Then
                        'grid Bancos
                        indexRow.Cells(COL_BancosNombre).Appearance.ForeColor = White
                        ' The active row uses white text, but a negative amount keeps the negative
                        ' colour, so it stays distinguishable on the highlighted row.
                        indexRow.Cells(COL_BancosSaldoInicial).Appearance.ForeColor = _
                            CType(IIf(CDbl(indexRow.Cells(COL_BancosSaldoInicial).Tag) >= 0, _
                                White, colorRemanentesNegativos), System.Drawing.Color)
                        indexRow.Cells(COL_BancosFechaInicial).Appearance.ForeColor = White
                        indexRow.Cells(COL_BancosImporteActual).Appearance.ForeColor = _
                            CType(IIf(CDbl(indexRow.Cells(COL_BancosImporteActual).Tag) >= 0, _
                                White, colorRemanentesNegativos), System.Drawing.Color)
                        indexRow.Cells(COL_BancosPrimario).Appearance.ForeColor = White
                        For iNroIndex = 1 To _iNroCamposUsuariosBanco
                            indexRow.Cells(COL_BancosCampoDeUsuario & iNroIndex.ToString).Appearance.ForeColor = White
                        Next
                    Else
                        'grid Cajas
                        indexRow.Cells(COL_CajasNombre).Appearance.ForeColor = White
                        indexRow.Cells(COL_CajasSaldoInicial).Appearance.ForeColor = _
                            CType(IIf(CDbl(indexRow.Cells(COL_CajasSaldoInicial).Tag) >= 0, _
                                White, colorRemanentesNegativos), System.Drawing.Color)
                        indexRow.Cells(COL_CajasFechaInicial).Appearance.ForeColor = White
                        indexRow.Cells(COL_CajasImporteActual).Appearance.ForeColor = _
                            CType(IIf(CDbl(indexRow.Cells(COL_CajasImporteActual).Tag) >= 0, _
                                White, colorRemanentesNegativos), System.Drawing.Color)
                        indexRow.Cells(COL_CajasPrimario).Appearance.ForeColor = White
                        For iNroIndex = 1 To _iNroCamposUsuariosCaja
                            indexRow.Cells(COL_CajasCampoDeUsuario & iNroIndex.ToString).Appearance.ForeColor = White
                        Next
                    End If

                    'activando la fila que se esta cambiando
                    _rowUltimoActivo = indexRow
                    ' Only one grid holds an active row at a time. Edit, Delete and the reload
                    ' handlers rely on this to tell which entity is meant, and the reloads save
                    ' and restore the other grid's row because of it.
                    If (DirectCast(sender, Infragistics.Win.UltraWinGrid.UltraGrid) Is _grdBancos) And Not (_grdCajas.ActiveRow Is Nothing) Then
                        _grdCajas.ActiveRow = Nothing
                    ElseIf (DirectCast(sender, Infragistics.Win.UltraWinGrid.UltraGrid) Is _grdCajas) And Not (_grdBancos.ActiveRow Is Nothing) Then
                        _grdBancos.ActiveRow = Nothing
                    End If
                Else
                    ' With no new row, nothing is recorded to be repainted on the next activation.
                    _rowUltimoActivo = Nothing
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Tool states depend on which grid has an active row, so they are recomputed after every
    ''' activation.
    ''' </summary>
    Private Sub _gridAfterRowActivate(ByVal sender As Object, ByVal e As EventArgs)
        'Actualizando habilitación y tooltips para las herramientas
        ActualizarHabilitacionYTooltipsParaHerramientas()
    End Sub

    ''' <summary>
    ''' Handles only unmodified keys, and only while no dialog is open. Enter edits when allowed and
    ''' otherwise views; since Edit and View go to users with and without the modify permission,
    ''' Enter opens whichever one the user has. Delete starts the deletion checks only when
    ''' PermiteEliminar is True.
    ''' </summary>
    Private Sub _gridKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        'llevar sólo si no hay una pantalla abierta
        If Not PlugInPantallaAbierta _
            AndAlso e.Modifiers = Keys.None Then
            Select Case e.KeyCode
                Case Keys.Enter
                    If PermiteEditar Then
                        ManejarEntidadEditar()
                    ElseIf PermiteVisualizar Then
                        ManejarEntidadVisualizar()
                    End If
                Case Keys.Delete
                    If PermiteEliminar Then ManejarEntidadEliminar()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Makes the same choice as Enter: edit if allowed, otherwise view.
    ''' </summary>
    Private Sub _gridDoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs)
        'llevar sólo si no hay una pantalla abierta
        If Not PlugInPantallaAbierta Then
            If PermiteEditar Then
                ManejarEntidadEditar()
            ElseIf PermiteVisualizar Then
                ManejarEntidadVisualizar()
            End If
        End If
    End Sub
#End Region

#Region " Inicializa columnas y llena datos de los Grids de los Bancos "
    ''' <summary>
    ''' Rebuilds the bank grid's schema from the selected company's user-defined bank fields. A new
    ''' UltraDataSource replaces the old one and drops every row, so ActualizarDataDelGridBancos
    ''' must run afterwards. Columns go into the data source and into band 0 under the same keys.
    ''' The selector is recreated and receives every column except the icon column.
    ''' </summary>
    Private Sub InicializarGridColumnasBancos()
        Dim cBandaDeColumnas As UltraGridBand = _grdBancos.DisplayLayout.Bands(0)
        Dim cEntidadCamposDeUsuario As dcpc.UsuarioCamposEntidadBancoMasterCollection = Nothing
        Dim _ds As Infragistics.Win.UltraWinDataSource.UltraDataSource = Nothing
        Dim _dc As UltraGridColumn = Nothing
        Dim eUsuarioCamposEntidadBancoMasterEntidad As dcpe.UsuarioCamposEntidadBancoMasterEntity = Nothing

        ' Kept True during the rebuild, so tool refreshes triggered while the grid changes exit
        ' early.
        IsLoading = True

        '*** Inicializando el selector de Columnas Nuevo
        _selectorColumnaBancos.Clear()
        _selectorColumnaBancos = New AH.SelectorColumna(_grdBancos)

        'Definiendo los campos a llevar para bancos
        If GP.SistemaPreferencias.EmpresaSeleccionada.Empresa IsNot Nothing Then
            cEntidadCamposDeUsuario = GE.SoporteCamposDeUsuarios.ObtenerCamposDeUsuariosEntidadBanco(GP.SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, False)
            ' Without a selected company, the collection is empty and this count is left
            ' unchanged.
            _iNroCamposUsuariosBanco = cEntidadCamposDeUsuario.Count
        Else
            cEntidadCamposDeUsuario = New dcpc.UsuarioCamposEntidadBancoMasterCollection
        End If

        'inicializando / limpiando la vista y las columnas del Grid
        _ds = New Infragistics.Win.UltraWinDataSource.UltraDataSource
        _grdBancos.DataSource = _ds
        ' BeginInit on the grid, then on the data source, brackets the column additions below; the
        ' matching EndInit calls come in reverse order.
        _grdBancos.BeginInit()
        _ds.BeginInit()

        'Configurar las propiedades de las columnas
        _ds.Band.Columns.Add(COL_BancosSimbolo, GetType(Bitmap))
        ' After the icon column, data columns follow the order the reload fills its row array:
        ' fixed columns up to Primario at index 5, user fields in collection order, and Notas
        ' last.
        _ds.Band.Columns.Add(COL_BancosNombre, GetType(String))
        _ds.Band.Columns.Add(COL_BancosSaldoInicial, GetType(String))
        _ds.Band.Columns.Add(COL_BancosFechaInicial, GetType(String))
        _ds.Band.Columns.Add(COL_BancosImporteActual, GetType(String))
        _ds.Band.Columns.Add(COL_BancosPrimario, GetType(String))
        For Each eUsuarioCamposEntidadBancoMasterEntidad In cEntidadCamposDeUsuario

            _ds.Band.Columns.Add(COL_BancosCampoDeUsuario & _
                eUsuarioCamposEntidadBancoMasterEntidad.SecuenciaUsuarioCamposEntidadBancoMaster.ToString, _
                    GetType(String))
        Next
        _ds.Band.Columns.Add(COL_BancosNotas, GetType(String))

        '*** COL_BancosSimbolo
        _dc = New UltraGridColumn(COL_BancosSimbolo)
        _dc.CellAppearance.ImageHAlign = Infragistics.Win.HAlign.Center
        _dc.Header.Appearance.ImageHAlign = Infragistics.Win.HAlign.Center
        _dc.Header.Appearance.Image = Nothing
        _dc.Header.Caption = String.Empty
        _dc.Header.Appearance.ImageAlpha = Infragistics.Win.Alpha.Transparent
        _dc.CellAppearance.ImageAlpha = Infragistics.Win.Alpha.Transparent
        ' The icon column starts locked at 35 pixels until LlevarEstiloTexto sets it to the header
        ' height. It is not added to the selector.
        _dc.Header.VisiblePosition = 0
        _dc.LockedWidth = True
        _dc.Width = 35
        _dc.MaxWidth = 35
        _dc.MinWidth = 35
        cBandaDeColumnas.Columns.AddRange(New Object() {_dc})

        '*** COL_BancosNombre
        _dc = New UltraGridColumn(COL_BancosNombre)
        _dc.Header.VisiblePosition = 1
        _dc.Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        _dc.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        _dc.Width = 100
        _dc.MinWidth = 20
        cBandaDeColumnas.Columns.AddRange(New Object() {_dc})
        _selectorColumnaBancos.AddGridColumnToSelector(_dc.Key, String.Empty)
        ' The name column supplies the scroll tip shown while the grid is scrolled.
        _grdBancos.DisplayLayout.Bands(0).ScrollTipField = _dc.Key

        '*** COL_BancosSaldoInicial
        _dc = New UltraGridColumn(COL_BancosSaldoInicial)
        _dc.Header.VisiblePosition = 2
        _dc.Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        _dc.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        _dc.Width = 100
        _dc.MinWidth = 20
        cBandaDeColumnas.Columns.AddRange(New Object() {_dc})
        _selectorColumnaBancos.AddGridColumnToSelector(_dc.Key, String.Empty)

        '*** COL_BancosFechaInicial
        _dc = New UltraGridColumn(COL_BancosFechaInicial)
        _dc.Header.VisiblePosition = 3
        _dc.Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        _dc.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        _dc.Width = 100
        _dc.MinWidth = 20
        cBandaDeColumnas.Columns.AddRange(New Object() {_dc})
        _selectorColumnaBancos.AddGridColumnToSelector(_dc.Key, String.Empty)

        '*** COL_BancosImporteActual
        _dc = New UltraGridColumn(COL_BancosImporteActual)
        _dc.Header.VisiblePosition = 4
        _dc.Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        _dc.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        _dc.Width = 100
        _dc.MinWidth = 20
        cBandaDeColumnas.Columns.AddRange(New Object() {_dc})
        _selectorColumnaBancos.AddGridColumnToSelector(_dc.Key, String.Empty)

        '*** COL_BancosPrimario
        _dc = New UltraGridColumn(COL_BancosPrimario)
        _dc.Header.VisiblePosition = 5
        _dc.Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        _dc.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        ' The bank Primario column is fixed at 75 pixels, while the cash one may range from 20 to
        ' 100.
        _dc.Width = 75
        _dc.MinWidth = 75
        _dc.MaxWidth = 75
        cBandaDeColumnas.Columns.AddRange(New Object() {_dc})
        _selectorColumnaBancos.AddGridColumnToSelector(_dc.Key, String.Empty)

        '*** COL_BancosCampoDeUsuario
        For Each eUsuarioCamposEntidadBancoMasterEntidad In cEntidadCamposDeUsuario
            _dc = New UltraGridColumn(COL_BancosCampoDeUsuario & eUsuarioCamposEntidadBancoMasterEntidad.SecuenciaUsuarioCamposEntidadBancoMaster.ToString)
            _dc.Header.Caption = eUsuarioCamposEntidadBancoMasterEntidad.NombreUsuarioCamposEntidadBancoMaster
            ' Visible positions continue after Primario at sequence plus 5. With two fields
            ' numbered 1 and 2 they sit at 6 and 7, and Notas goes to count + 6 = 8. The reload
            ' also uses sequence plus 5 to index its row array.
            _dc.Header.VisiblePosition = eUsuarioCamposEntidadBancoMasterEntidad.SecuenciaUsuarioCamposEntidadBancoMaster + 5
            _dc.Width = 100
            _dc.MinWidth = 20
            ' User-field columns start hidden and can be shown through the selector, which lists
            ' them under the field's name.
            _dc.Hidden = True
            ' The field's notes become the header tooltip when they are non-null and not empty;
            ' otherwise the tooltip is cleared.
            If Not eUsuarioCamposEntidadBancoMasterEntidad.TestCurrentFieldValueForNull(dcp.UsuarioCamposEntidadBancoMasterFieldIndex.NotasUsuarioCamposEntidadBancoMaster) _
              And (eUsuarioCamposEntidadBancoMasterEntidad.NotasUsuarioCamposEntidadBancoMaster.Length > 0) Then
                _dc.Header.ToolTipText = eUsuarioCamposEntidadBancoMasterEntidad.NotasUsuarioCamposEntidadBancoMaster
            Else
                _dc.Header.ToolTipText = String.Empty
            End If
            cBandaDeColumnas.Columns.AddRange(New Object() {_dc})
            _selectorColumnaBancos.AddGridColumnToSelector(_dc.Key, eUsuarioCamposEntidadBancoMasterEntidad.NombreUsuarioCamposEntidadBancoMaster)
        Next

        '*** COL_BancosNotas
        _dc = New UltraGridColumn(COL_BancosNotas)
        _dc.Header.VisiblePosition = cEntidadCamposDeUsuario.Count + 6
        _dc.Width = 100
        _dc.MinWidth = 20
        _dc.Hidden = True
        cBandaDeColumnas.Columns.AddRange(New Object() {_dc})
        _selectorColumnaBancos.AddGridColumnToSelector(_dc.Key, String.Empty)

        ' Closes the BeginInit pair opened above, data source first and grid second.
        _ds.EndInit()
        _grdBancos.EndInit()

        IsLoading = False
    End Sub

#End Region

#Region " Inicializa columnas y llena datos de los Grids de las Cajas "
    ''' <summary>
    ''' Cash counterpart of InicializarGridColumnasBancos, with the same steps, keys and positions.
    ''' It differs in reading the cash field definitions and in the Primario width limits.
    ''' </summary>
    Private Sub InicializarGridColumnasCajas()
        Dim cBandaDeColumnas As UltraGridBand = _grdCajas.DisplayLayout.Bands(0)
        Dim cEntidadCamposDeUsuario As dcpc.UsuarioCamposEntidadCajaMasterCollection = Nothing
        Dim _ds As Infragistics.Win.UltraWinDataSource.UltraDataSource = Nothing
        Dim _dc As UltraGridColumn = Nothing
        Dim eUsuarioCamposEntidadCajaMasterEntidad As dcpe.UsuarioCamposEntidadCajaMasterEntity = Nothing

        IsLoading = True

        '*** Inicializando el selector de Columnas Nuevo
        _selectorColumnaCajas.Clear()
        _selectorColumnaCajas = New AH.SelectorColumna(_grdCajas)

        'Definiendo los campos a llevar para cajas
        If GP.SistemaPreferencias.EmpresaSeleccionada.Empresa IsNot Nothing Then
            cEntidadCamposDeUsuario = GE.SoporteCamposDeUsuarios.ObtenerCamposDeUsuariosEntidadCaja(GP.SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, False)
            _iNroCamposUsuariosCaja = cEntidadCamposDeUsuario.Count
        Else
            cEntidadCamposDeUsuario = New dcpc.UsuarioCamposEntidadCajaMasterCollection
        End If

        'inicializando / limpiando la vista y las columnas del Grid
        _ds = New Infragistics.Win.UltraWinDataSource.UltraDataSource
        _grdCajas.DataSource = _ds
        _grdCajas.BeginInit()
        _ds.BeginInit()

        'Configurar las propiedades de las columnas
        _ds.Band.Columns.Add(COL_CajasSimbolo, GetType(Bitmap))
        _ds.Band.Columns.Add(COL_CajasNombre, GetType(String))
        _ds.Band.Columns.Add(COL_CajasSaldoInicial, GetType(String))
        _ds.Band.Columns.Add(COL_CajasFechaInicial, GetType(String))
        _ds.Band.Columns.Add(COL_CajasImporteActual, GetType(String))
        _ds.Band.Columns.Add(COL_CajasPrimario, GetType(String))
        For Each eUsuarioCamposEntidadCajaMasterEntidad In cEntidadCamposDeUsuario
            _ds.Band.Columns.Add(COL_CajasCampoDeUsuario & _
                eUsuarioCamposEntidadCajaMasterEntidad.SecuenciaUsuarioCamposEntidadCajaMaster.ToString, GetType(String))
        Next
        _ds.Band.Columns.Add(COL_CajasNotas, GetType(String))

        '*** COL_CajasSimbolo
        _dc = New UltraGridColumn(COL_CajasSimbolo)
        _dc.CellAppearance.ImageHAlign = Infragistics.Win.HAlign.Center
        _dc.Header.Appearance.ImageHAlign = Infragistics.Win.HAlign.Center
        _dc.Header.Appearance.Image = Nothing
        _dc.Header.Caption = String.Empty
        _dc.Header.Appearance.ImageAlpha = Infragistics.Win.Alpha.Transparent
        _dc.CellAppearance.ImageAlpha = Infragistics.Win.Alpha.Transparent
        _dc.Header.VisiblePosition = 0
        _dc.LockedWidth = True
        _dc.Width = 35
        _dc.MaxWidth = 35
        _dc.MinWidth = 35
        cBandaDeColumnas.Columns.AddRange(New Object() {_dc})

        '*** COL_CajasNombre
        _dc = New UltraGridColumn(COL_CajasNombre)
        _dc.Header.VisiblePosition = 1
        _dc.Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        _dc.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        _dc.Width = 100
        _dc.MinWidth = 20
        cBandaDeColumnas.Columns.AddRange(New Object() {_dc})
        _selectorColumnaCajas.AddGridColumnToSelector(_dc.Key, String.Empty)
        _grdCajas.DisplayLayout.Bands(0).ScrollTipField = _dc.Key

        '*** COL_CajasSaldoInicial
        _dc = New UltraGridColumn(COL_CajasSaldoInicial)
        _dc.Header.VisiblePosition = 2
        _dc.Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        _dc.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        _dc.Width = 100
        _dc.MinWidth = 20
        cBandaDeColumnas.Columns.AddRange(New Object() {_dc})
        _selectorColumnaCajas.AddGridColumnToSelector(_dc.Key, String.Empty)

        '*** COL_CajasFechaInicial
        _dc = New UltraGridColumn(COL_CajasFechaInicial)
        _dc.Header.VisiblePosition = 3
        _dc.Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        _dc.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        _dc.Width = 100
        _dc.MinWidth = 20
        cBandaDeColumnas.Columns.AddRange(New Object() {_dc})
        _selectorColumnaCajas.AddGridColumnToSelector(_dc.Key, String.Empty)

        '*** COL_CajasImporteActual
        _dc = New UltraGridColumn(COL_CajasImporteActual)
        _dc.Header.VisiblePosition = 4
        _dc.Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        _dc.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        _dc.Width = 100
        _dc.MinWidth = 20
        cBandaDeColumnas.Columns.AddRange(New Object() {_dc})
        _selectorColumnaCajas.AddGridColumnToSelector(_dc.Key, String.Empty)

        '*** COL_CajasPrimario
        _dc = New UltraGridColumn(COL_CajasPrimario)
        _dc.Header.VisiblePosition = 5
        _dc.Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        _dc.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        _dc.Width = 50
        _dc.MinWidth = 20
        _dc.MaxWidth = 100
        cBandaDeColumnas.Columns.AddRange(New Object() {_dc})
        _selectorColumnaCajas.AddGridColumnToSelector(_dc.Key, String.Empty)

        '*** COL_CajasCampoDeUsuario
        For Each eUsuarioCamposEntidadCajaMasterEntidad In cEntidadCamposDeUsuario
            _dc = New UltraGridColumn(COL_CajasCampoDeUsuario & eUsuarioCamposEntidadCajaMasterEntidad.SecuenciaUsuarioCamposEntidadCajaMaster.ToString)
            _dc.Header.Caption = eUsuarioCamposEntidadCajaMasterEntidad.NombreUsuarioCamposEntidadCajaMaster
            ' Positions follow the bank rule: sequence 1 goes to position 6, and Notas goes to
            ' count + 6.
            _dc.Header.VisiblePosition = eUsuarioCamposEntidadCajaMasterEntidad.SecuenciaUsuarioCamposEntidadCajaMaster + 5
            _dc.Width = 100
            _dc.MinWidth = 20
            _dc.Hidden = True
            If Not eUsuarioCamposEntidadCajaMasterEntidad.TestCurrentFieldValueForNull(dcp.UsuarioCamposEntidadCajaMasterFieldIndex.NotasUsuarioCamposEntidadCajaMaster) _
              And (eUsuarioCamposEntidadCajaMasterEntidad.NotasUsuarioCamposEntidadCajaMaster.Length > 0) Then
                _dc.Header.ToolTipText = eUsuarioCamposEntidadCajaMasterEntidad.NotasUsuarioCamposEntidadCajaMaster
            Else
                _dc.Header.ToolTipText = String.Empty
            End If
            cBandaDeColumnas.Columns.AddRange(New Object() {_dc})
            _selectorColumnaCajas.AddGridColumnToSelector(_dc.Key, eUsuarioCamposEntidadCajaMasterEntidad.NombreUsuarioCamposEntidadCajaMaster)
        Next

        '*** COL_CajasNotas
        _dc = New UltraGridColumn(COL_CajasNotas)
        _dc.Header.VisiblePosition = cEntidadCamposDeUsuario.Count + 6
        _dc.Width = 100
        _dc.MinWidth = 20
        _dc.Hidden = True
        cBandaDeColumnas.Columns.AddRange(New Object() {_dc})
        _selectorColumnaCajas.AddGridColumnToSelector(_dc.Key, String.Empty)

        _ds.EndInit()
        _grdCajas.EndInit()

        IsLoading = False
    End Sub
#End Region

#Region " Traer datos para los grids "

#Region "Bancos"
    ''' <summary>
    ''' Reloads the bank rows for the selected company. Each row holds display strings, its entity
    ''' in Tag and raw values in cell Tags for sorting and colouring. Afterwards, the row whose
    ''' entity matches iActivoItemID is reactivated, or a fallback row is chosen. IsLoading stays
    ''' True throughout, and the tools are refreshed at the end.
    ''' </summary>
    Private Sub ActualizarDataDelGridBancos(ByVal bEvitarReseleccionarActivo As Boolean, Optional ByVal iActivoItemID As Int32 = -1)
        Dim mcEntidadesBanco As dcpc.EntidadCollection = Nothing
        Dim activeRow As UltraGridRow = Nothing
        Dim saldoDate As Double = -1.0
        Dim fechaFiltro As Date
        Dim editorEmpresaActiva As dcpe.EmpresaEntity = Nothing
        Dim editorMonedaSeleccionada As GP.EmpresaSeleccionada = Nothing
        Dim entidad As dcpe.EntidadEntity = Nothing
        Dim iColNro As Int32 = -1
        Dim dataRow() As Object
        Dim rowIndex As UltraGridRow = Nothing
        Dim editorEntidadUsuarioCamposEntidadMaster As dcpe.UsuarioCamposEntidadBancoMasterEntidadEntity = Nothing
        Dim usuario As GP.UsuarioConectado = Nothing
        Dim editorUsuarioMaster As dcpe.UsuarioEntity = Nothing

        IsLoading = True

        ' A non-negative iActivoItemID takes precedence over the current selection, as after an
        ' add or edit. If bEvitarReseleccionarActivo is False and no id is given, the id stays -1,
        ' no row matches, and the fallback below applies.
        If bEvitarReseleccionarActivo _
           AndAlso (Not (_grdBancos.ActiveRow Is Nothing) _
           And iActivoItemID < 0) Then
            iActivoItemID = CType(_grdBancos.ActiveRow.Tag, dcpe.EntidadEntity).Identidad
        End If

        'obteniendo la entidades actuales creadas
        ' bancos con / sin el estatus inactivo
        editorMonedaSeleccionada = GP.SistemaPreferencias.EmpresaSeleccionada
        editorEmpresaActiva = GP.SistemaPreferencias.EmpresaSeleccionada.Empresa
        usuario = GP.SistemaPreferencias.UsuarioConectado

        editorUsuarioMaster = GP.SistemaPreferencias.UsuarioConectado.Usuario

        ' Current amounts are read as of the first moment of today, the same date used for the
        ' area header totals.
        fechaFiltro = AC.ObtenerPrimerDelDia(Date.Today)

        mcEntidadesBanco = GE.SoporteEntidades.ObtenerEntidades(GP.SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, _
            GE.enDBEntidadTipo.Banco, _
            _bMostrarActivosChecked, True)

        '*** llevando la información para el Grid
        iColNro = _grdBancos.DisplayLayout.Bands(0).Columns.Count
        ' The row array is sized from band 0's columns, which were built together with the data
        ' source, giving one slot per data column. With 3 user fields that is 10 slots, numbered 0
        ' to 9.
        ReDim dataRow(iColNro - 1)

        _grdBancos.BeginUpdate()
        ' Clearing the data source rows also drops the active row, which is why the id was
        ' captured earlier.
        CType(_grdBancos.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Clear()
        ' The sort comparers read the cell Tags set below rather than the display strings, so
        ' values sort by value: the icon by SecuenciaEntidad, the balances as Double and the start
        ' date as a date.
        _grdBancos.DisplayLayout.Bands(0).Columns(COL_BancosSimbolo).SortComparer = New AH.SortParaIntegerTag
        _grdBancos.DisplayLayout.Bands(0).Columns(COL_BancosSaldoInicial).SortComparer = New AH.SortParaDoubleTag
        _grdBancos.DisplayLayout.Bands(0).Columns(COL_BancosFechaInicial).SortComparer = New AH.SortParaFechaTag
        _grdBancos.DisplayLayout.Bands(0).Columns(COL_BancosImporteActual).SortComparer = New AH.SortParaDoubleTag

        For Each entidad In mcEntidadesBanco
            saldoDate = GE.SoporteEntidades.ObtenerEntidadSaldoPorFecha(entidad.Identidad, fechaFiltro)

            dataRow(0) = AI.IconoParaGrid.ObtenerIconoParaEntidad(entidad, usuario.AlturaDeLaFila, 2)
            dataRow(1) = entidad.NombreEntidad.Trim
            dataRow(2) = GP.PresentacionNumeros.GetDoubleAsMoneyString(entidad.SaldoInicialEntidad)
            dataRow(3) = AC.ObtenerFechaCorto(entidad.FechaInicialEntidad)
            dataRow(4) = GP.PresentacionNumeros.GetDoubleAsMoneyString(saldoDate)
            dataRow(5) = AA.ObtenerBooleanComoString(entidad.EsPrimariaEntidad)

            'llenando datos para los campos de usuario
            Array.Clear(dataRow, 6, iColNro - 7)
            ' The Array.Clear above empties the user-field slots left over from the previous
            ' entity. With 10 slots it clears 3 slots from index 6, that is 6 to 8, leaving Notas
            ' at 9. Fields this entity has no value for stay Nothing.
            For Each editorEntidadUsuarioCamposEntidadMaster In entidad.GetMultiUsuarioCamposEntidadBancoMasterEntidad(False)
                ' Values of deleted field definitions are skipped. A kept field with an empty
                ' value shows "-". The slot is the sequence plus 5, so field 1 lands at index 6.
                If Not editorEntidadUsuarioCamposEntidadMaster.GetSingleUsuarioCamposEntidadBancoMaster.EsBorradoUsuarioCamposEntidadBancoMaster Then
                    If editorEntidadUsuarioCamposEntidadMaster.ValorUsuarioCamposEntidadBancoMasterEntidad.Length = 0 Then
                        dataRow(editorEntidadUsuarioCamposEntidadMaster.GetSingleUsuarioCamposEntidadBancoMaster.SecuenciaUsuarioCamposEntidadBancoMaster + 5) = "-"
                    Else
                        dataRow(editorEntidadUsuarioCamposEntidadMaster.GetSingleUsuarioCamposEntidadBancoMaster.SecuenciaUsuarioCamposEntidadBancoMaster + 5) = editorEntidadUsuarioCamposEntidadMaster.ValorUsuarioCamposEntidadBancoMasterEntidad
                    End If
                End If
            Next

            ' Notes go into the last slot and show "-" when empty.
            If entidad.NotasEntidad.Length = 0 Then
                dataRow(iColNro - 1) = "-"
            Else
                dataRow(iColNro - 1) = entidad.NotasEntidad
            End If

            CType(_grdBancos.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Add(dataRow)
            ' Takes the row just added as the last row in Rows and gives it its entity in Tag and
            ' its raw values in the cell Tags read by the sort comparers and
            ' _gridBeforeRowActivate.
            rowIndex = _grdBancos.Rows(_grdBancos.Rows.Count - 1)
            rowIndex.Tag = entidad
            rowIndex.Cells(COL_BancosSimbolo).Tag = entidad.SecuenciaEntidad
            rowIndex.Cells(COL_BancosSaldoInicial).Tag = entidad.SaldoInicialEntidad
            rowIndex.Cells(COL_BancosFechaInicial).Tag = entidad.FechaInicialEntidad
            rowIndex.Cells(COL_BancosImporteActual).Tag = saldoDate

            'definiendo el color según el remanente
            rowIndex.Cells(COL_BancosSaldoInicial).Appearance.ForeColor = _
                CType(IIf(entidad.SaldoInicialEntidad >= 0, _
                    Black, usuario.ColorParaRemanentesNegativos), System.Drawing.Color)
            rowIndex.Cells(COL_BancosImporteActual).Appearance.ForeColor = _
                CType(IIf(saldoDate >= 0, _
                    Black, usuario.ColorParaRemanentesNegativos), System.Drawing.Color)

            'Para grid bancos: llevar el item activo
            If entidad.Identidad = iActivoItemID Then activeRow = rowIndex
        Next

        ' Drawing was suspended by BeginUpdate for the whole load and resumes here.
        _grdBancos.EndUpdate()

        'volver a ordenar el grid por la columna que estaba prevamente
        'ordenada
        If _grdBancos.DisplayLayout.Bands(0).SortedColumns.Count > 0 Then
            ' Setting the first sorted column's indicator to None and back to its old value makes
            ' the grid sort again, so the reloaded rows follow the user's sort.
            With _grdBancos.DisplayLayout.Bands(0).SortedColumns(0)
                Dim so As Infragistics.Win.UltraWinGrid.SortIndicator

                so = _grdBancos.DisplayLayout.Bands(0).SortedColumns(0).SortIndicator
                .SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.None
                .SortIndicator = so
            End With
        End If

        ' Reselects a row: the matching row if one was found. Otherwise, the first row when the
        ' cash grid has no active row. Otherwise, the first row is activated and the cash grid's
        ' active row is put back, because activating a row runs _gridBeforeRowActivate, which
        ' clears the other grid's active row. With no rows, nothing is activated.
        If Not (activeRow Is Nothing) Then
            _rowUltimoActivo = activeRow
            _grdBancos.ActiveRow = activeRow
        ElseIf (_grdBancos.Rows.Count > 0) And (_grdCajas.ActiveRow Is Nothing) Then
            _rowUltimoActivo = _grdBancos.Rows(0)
            _grdBancos.ActiveRow = _grdBancos.Rows(0)
        ElseIf (_grdBancos.Rows.Count > 0) And Not (_grdCajas.ActiveRow Is Nothing) Then
            activeRow = _grdCajas.ActiveRow

            _rowUltimoActivo = _grdBancos.Rows(0)
            _grdBancos.ActiveRow = _grdBancos.Rows(0)

            _grdCajas.ActiveRow = activeRow
        End If

        ' Cleared before the tool refresh; otherwise that call would exit immediately.
        IsLoading = False

        'Actualizando habilitación y tooltips para las herramientas
        ActualizarHabilitacionYTooltipsParaHerramientas()
        Me.Invalidate()
    End Sub
#End Region

#Region "Cajas"
    ''' <summary>
    ''' Cash counterpart of ActualizarDataDelGridBancos, with the same row layout, tags, sorting and
    ''' reselection rules and the roles of the two grids swapped.
    ''' </summary>
    Private Sub ActualizarDataDelGridCajas(ByVal bEvitarReseleccionarActivo As Boolean, Optional ByVal iActivoItemID As Int32 = -1)
        Dim mcEntidadesCaja As dcpc.EntidadCollection = Nothing
        Dim activeRow As UltraGridRow = Nothing
        Dim dataRow(5) As Object
        Dim saldoDate As Double = -1.0
        Dim fechaFiltro As Date
        Dim editorEmpresaActiva As dcpe.EmpresaEntity = Nothing
        Dim editorMonedaSeleccionada As GP.EmpresaSeleccionada = Nothing
        Dim entidad As dcpe.EntidadEntity = Nothing
        Dim iColNro As Int32 = -1
        Dim rowIndex As UltraGridRow = Nothing
        Dim editorEntidadUsuarioCamposEntidadMaster As dcpe.UsuarioCamposEntidadCajaMasterEntidadEntity = Nothing
        Dim usuario As GP.UsuarioConectado = Nothing
        Dim editorUsuarioMaster As dcpe.UsuarioEntity = Nothing

        IsLoading = True

        If bEvitarReseleccionarActivo _
           AndAlso (Not (_grdCajas.ActiveRow Is Nothing) _
           And iActivoItemID < 0) Then
            iActivoItemID = CType(_grdCajas.ActiveRow.Tag, dcpe.EntidadEntity).Identidad
        End If

        'obteniendo la entidades actuales creadas
        ' cajas con / sin el estatus inactivo
        editorMonedaSeleccionada = GP.SistemaPreferencias.EmpresaSeleccionada
        editorEmpresaActiva = GP.SistemaPreferencias.EmpresaSeleccionada.Empresa
        usuario = GP.SistemaPreferencias.UsuarioConectado

        editorUsuarioMaster = GP.SistemaPreferencias.UsuarioConectado.Usuario

        fechaFiltro = AC.ObtenerPrimerDelDia(Date.Today)

        mcEntidadesCaja = GE.SoporteEntidades.ObtenerEntidades(GP.SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, _
            GE.enDBEntidadTipo.Caja, _
            _bMostrarActivosChecked, True)

        '*** llevando la información para el Grid
        iColNro = _grdCajas.DisplayLayout.Bands(0).Columns.Count
        ' Resizes the array to the current column count, replacing the initial six-slot array.
        ReDim dataRow(iColNro - 1)

        _grdCajas.BeginUpdate()
        CType(_grdCajas.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Clear()
        _grdCajas.DisplayLayout.Bands(0).Columns(COL_CajasSimbolo).SortComparer = New AH.SortParaIntegerTag
        _grdCajas.DisplayLayout.Bands(0).Columns(COL_CajasSaldoInicial).SortComparer = New AH.SortParaDoubleTag
        _grdCajas.DisplayLayout.Bands(0).Columns(COL_CajasFechaInicial).SortComparer = New AH.SortParaFechaTag
        _grdCajas.DisplayLayout.Bands(0).Columns(COL_CajasImporteActual).SortComparer = New AH.SortParaDoubleTag

        For Each entidad In mcEntidadesCaja
            saldoDate = GE.SoporteEntidades.ObtenerEntidadSaldoPorFecha(entidad.Identidad, fechaFiltro)

            dataRow(0) = AI.IconoParaGrid.ObtenerIconoParaEntidad(entidad, usuario.AlturaDeLaFila, 2)
            dataRow(1) = entidad.NombreEntidad.Trim
            dataRow(2) = GP.PresentacionNumeros.GetDoubleAsMoneyString(entidad.SaldoInicialEntidad)
            dataRow(3) = AC.ObtenerFechaCorto(entidad.FechaInicialEntidad)
            dataRow(4) = GP.PresentacionNumeros.GetDoubleAsMoneyString(saldoDate)
            dataRow(5) = AA.ObtenerBooleanComoString(entidad.EsPrimariaEntidad)

            'llenando datos para los campos de usuario
            Array.Clear(dataRow, 6, iColNro - 7)
            ' The Array.Clear above works as in the bank reload: iColNro - 7 slots starting at
            ' index 6 hold the user fields, and the last slot holds Notas.
            For Each editorEntidadUsuarioCamposEntidadMaster In entidad.GetMultiUsuarioCamposEntidadCajaMasterEntidad(False)
                If Not editorEntidadUsuarioCamposEntidadMaster.GetSingleUsuarioCamposEntidadCajaMaster.EsBorradoUsuarioCamposEntidadCajaMaster Then
                    If editorEntidadUsuarioCamposEntidadMaster.ValorUsuarioCamposEntidadCajaMasterEntidad.Length = 0 Then
                        dataRow(editorEntidadUsuarioCamposEntidadMaster.GetSingleUsuarioCamposEntidadCajaMaster.SecuenciaUsuarioCamposEntidadCajaMaster + 5) = "-"
                    Else
                        dataRow(editorEntidadUsuarioCamposEntidadMaster.GetSingleUsuarioCamposEntidadCajaMaster.SecuenciaUsuarioCamposEntidadCajaMaster + 5) = editorEntidadUsuarioCamposEntidadMaster.ValorUsuarioCamposEntidadCajaMasterEntidad
                    End If
                End If
            Next

            If entidad.NotasEntidad.Length = 0 Then
                dataRow(iColNro - 1) = "-"
            Else
                dataRow(iColNro - 1) = entidad.NotasEntidad
            End If

            CType(_grdCajas.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Add(dataRow)
            rowIndex = _grdCajas.Rows(_grdCajas.Rows.Count - 1)
            rowIndex.Tag = entidad
            rowIndex.Cells(COL_CajasSimbolo).Tag = entidad.SecuenciaEntidad
            rowIndex.Cells(COL_CajasSaldoInicial).Tag = entidad.SaldoInicialEntidad
            rowIndex.Cells(COL_CajasFechaInicial).Tag = entidad.FechaInicialEntidad
            rowIndex.Cells(COL_CajasImporteActual).Tag = saldoDate

            'definiendo el color según el remanente
            rowIndex.Cells(COL_CajasSaldoInicial).Appearance.ForeColor = _
                CType(IIf(entidad.SaldoInicialEntidad >= 0, _
                    Black, usuario.ColorParaRemanentesNegativos), System.Drawing.Color)
            rowIndex.Cells(COL_CajasImporteActual).Appearance.ForeColor = _
                CType(IIf(saldoDate >= 0, _
                    Black, usuario.ColorParaRemanentesNegativos), System.Drawing.Color)

            'Para grid cajas: llevar el item activo
            If entidad.Identidad = iActivoItemID Then activeRow = rowIndex
        Next

        _grdCajas.EndUpdate()

        'volver a ordenar el grid por la columna que estaba prevamente
        'ordenada
        If _grdCajas.DisplayLayout.Bands(0).SortedColumns.Count > 0 Then
            With _grdCajas.DisplayLayout.Bands(0).SortedColumns(0)
                Dim so As Infragistics.Win.UltraWinGrid.SortIndicator

                so = _grdCajas.DisplayLayout.Bands(0).SortedColumns(0).SortIndicator
                .SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.None
                .SortIndicator = so
            End With
        End If

        If Not (activeRow Is Nothing) Then
            _rowUltimoActivo = activeRow
            _grdCajas.ActiveRow = activeRow
        ElseIf (_grdCajas.Rows.Count > 0) And (_grdBancos.ActiveRow Is Nothing) Then
            _rowUltimoActivo = _grdCajas.Rows(0)
            _grdCajas.ActiveRow = _grdCajas.Rows(0)
        ElseIf (_grdCajas.Rows.Count > 0) And Not (_grdBancos.ActiveRow Is Nothing) Then
            ' Keeps the bank selection while the first cash row is activated, as the bank reload
            ' does for the cash grid.
            activeRow = _grdBancos.ActiveRow

            _rowUltimoActivo = _grdCajas.Rows(0)
            _grdCajas.ActiveRow = _grdCajas.Rows(0)

            _grdBancos.ActiveRow = activeRow
        End If

        IsLoading = False

        'Actualizando habilitación y tooltips para las herramientas
        ActualizarHabilitacionYTooltipsParaHerramientas()
        Me.Invalidate()
    End Sub
#End Region

#End Region



#Region " Helpers periodo token GTPro "

    ''' <summary>
    ''' Returns True only when the value read with ObtenerValorInfoSistema(5) is not empty, the one
    ''' read with (4) is not empty, and the string EcrCV fills equals the (5) value exactly. First
    ''' DcrCV is called with the (5) value and a date variable. Then EcrCV is called with the (4)
    ''' value, the FX preference and that date. The result is stored in _bPeriodoValido and gates
    ''' the report.
    ''' </summary>
    Private Function ValidarPeriodoSistema() As Boolean
        Dim strMonedaAlConsolidar As String = ""
        Dim bResultado As Boolean = True
        Dim strPeriodoSil As String = String.Empty
        Dim EsuPeriodoDelSistema As String = String.Empty
        Dim PeriodoSilDate As Date
        Dim EsuPeriodoDelSistemaDate As String = String.Empty

        EsuPeriodoDelSistema = ObtenerValorInfoSistema(5)
        strPeriodoSil = ObtenerValorInfoSistema(4)

        If EsuPeriodoDelSistema.Length > 0 Then
            If EsuPeriodoDelSistema.Length = 0 Or strPeriodoSil.Length = 0 Then
                bResultado = False
            Else
                strMonedaAlConsolidar = GP.SistemaPreferencias.FX
                AH.Lccre.DcrCV(EsuPeriodoDelSistema, PeriodoSilDate)
                AH.Lccre.EcrCV(strPeriodoSil, strMonedaAlConsolidar, PeriodoSilDate, EsuPeriodoDelSistemaDate)

                If EsuPeriodoDelSistemaDate <> EsuPeriodoDelSistema Then
                    bResultado = False
                Else
                    bResultado = True
                End If
            End If
        Else
            bResultado = False
        End If

        Return bResultado

    End Function

    ''' <summary>
    ''' Loads the InfoSistema rows whose id equals the argument, using a single equality predicate.
    ''' It returns the row's value only when exactly one row matches; zero or several matches return
    ''' String.Empty, which ValidarPeriodoSistema treats as invalid.
    ''' </summary>
    Private Function ObtenerValorInfoSistema(ByVal iIdInfoSistema As Integer) As String
        Dim cInfoSistema As dcpc.InfoSistemaCollection = Nothing
        Dim filtroInfoSistema As dcps.IPredicateExpression = Nothing
        'Declarando criterio para la seleccion
        filtroInfoSistema = New dcps.PredicateExpression
        filtroInfoSistema.Add(New dcps.FieldCompareValuePredicate(dcph.InfoSistemaFields.IdinfoSistema, dcps.ComparisonOperator.Equal, iIdInfoSistema))

        'Obteniendo colection del objeto
        cInfoSistema = New dcpc.InfoSistemaCollection
        cInfoSistema.GetMulti(filtroInfoSistema)

        If cInfoSistema.Count = 1 Then
            Return cInfoSistema(0).ValorInfoSistema
        Else
            Return String.Empty
        End If

    End Function
#End Region

End Class
