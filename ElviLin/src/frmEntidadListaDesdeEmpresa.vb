' Shows a company's bank entities and cash entities in two stacked grids, and runs add, edit and
' delete through child screens. The constructor builds both grids, loads their rows and sizes the
' form. Each refresh rebuilds one grid's rows from the database and can make a remembered entity's
' row active again. Activating a row in one grid clears the other grid's active row, so edit and
' delete act on one entity at a time. Add, edit and delete each open a non-modal screen whose
' FormClosed event reaches _FormClosed, which chooses a refresh from the screen's type and the
' pending action in _actualPantallaAccion.
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports Infragistics.Win.UltraWinGrid

Imports MitaVo.SoporteDeIdiomas

Imports CysaTo
Imports GTAccesoCapaDatos.BusinessClasses
Imports CysaTo.CollectionClasses
Imports CysaTo.DaoClasses
Imports GTAccesoCapaDatos.DatabaseSpecific
Imports CysaTo.EntityClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.RelationClasses
Imports GTAccesoCapaDatosSoporte

Imports DorraVik
Imports enModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla

Imports GTAyudaDeIconos.IconoParaGrid
Imports RalvoNia

Imports AlroVio
Imports AlroVio.SistemaPreferencias
Imports AlroVio.PresentacionNumeros


''' <summary>
''' Lists the given company's bank accounts and cash boxes in two grids and opens child screens
''' to add, edit or delete them. The result is applied when each child screen closes.
''' </summary>
Public Class frmEntidadListaDesdeEmpresa


#Region "Pantalla InicializarGUI"

    ''' <summary>
    ''' Bank grid, with one row per bank entity. Each row's Tag holds its EntidadEntity, which edit,
    ''' delete and reselection read back.
    ''' </summary>
    Private WithEvents _grdBancos As UltraGrid = Nothing
    ''' <summary>
    ''' Column selector that InicializarGrid gives the cash grid. InicializarGridColumnasCajas
    ''' clears and replaces it on each rebuild, and InicializarCamposTitulos fills in its captions.
    ''' </summary>
    Private _selectorColumnaCajas As SelectorColumna = Nothing
    ''' <summary>
    ''' Column keys for the bank grid. The same key names a data source column and its grid column.
    ''' COL_BancosCampoDeUsuario is only a prefix: a user field with sequence 3 gets the key
    ''' colBancosCampoDeUsuario3.
    ''' </summary>
    Private Const COL_BancosSimbolo As String = "colBancosSimbolo"
    Private Const COL_BancosNombre As String = "colBancosNombre"
    Private Const COL_BancosSaldoInicial As String = "colBancosSaldoInicial"
    Private Const COL_BancosFechaInicial As String = "colBancosFechaInicial"
    Private Const COL_BancosImporteActual As String = "colBancosImporteActual"
    Private Const COL_BancosPrimario As String = "colBancosPrimario"
    Private Const COL_BancosCampoDeUsuario As String = "colBancosCampoDeUsuario"
    Private Const COL_BancosNotas As String = "colBancosNotas"
    ''' <summary>
    ''' Cash grid, laid out under the bank grid and filled the same way, with each row tagged by its
    ''' EntidadEntity.
    ''' </summary>
    Private WithEvents _grdCajas As UltraGrid = Nothing
    ''' <summary>
    ''' Column selector that InicializarGrid gives the bank grid; InicializarGridColumnasBancos
    ''' clears and replaces it on each rebuild.
    ''' </summary>
    Private _selectorColumnaBancos As SelectorColumna = Nothing
    ''' <summary>
    ''' Cash grid keys, built like the bank ones; the user field prefix takes the field's sequence
    ''' as its suffix.
    ''' </summary>
    Private Const COL_CajasSimbolo As String = "colCajasSimbolo"
    Private Const COL_CajasNombre As String = "colCajasNombre"
    Private Const COL_CajasSaldoInicial As String = "colCajasSaldoInicial"
    Private Const COL_CajasFechaInicial As String = "colCajasFechaInicial"
    Private Const COL_CajasImporteActual As String = "colCajasImporteActual"
    Private Const COL_CajasPrimario As String = "colCajasPrimario"
    Private Const COL_CajasCampoDeUsuario As String = "colCajasCampoDeUsuario"
    Private Const COL_CajasNotas As String = "colCajasNotas"

    Private _bGridTieneItems As Boolean = False
    Private Const GTI_GridNoTieneItemsTextoKey As String = "GridNoTieneItemsTextoKey"
    ''' <summary>
    ''' Passed as the third argument of the bank query in ActualizarDataDelGridBancos; the cash
    ''' query passes False in that place.
    ''' </summary>
    Private _bMostrarActivosChecked As Boolean = False

    ''' <summary>
    ''' Company whose entities are listed. Column setup accepts Nothing here, but the refreshes and
    ''' the delete check read its Idempresa.
    ''' </summary>
    Private _empresa As EmpresaEntity = Nothing
    ''' <summary>
    ''' Child screen currently open, or Nothing. _FormClosed replaces it with the screen that
    ''' actually closed, reads the result from it, then disposes it.
    ''' </summary>
    Private _frmActualPantalla As Form = Nothing
    ''' <summary>
    ''' Only one child screen is tracked at a time. Each Manejar method overwrites
    ''' _frmActualPantalla and _actualPantallaAccion, and _FormClosed resets both from the closed
    ''' screen before deciding which refresh to run.
    ''' </summary>
    Private _actualPantallaAccion As enActualPantallaAccion = enActualPantallaAccion.Nada

    ''' <summary>
    ''' Pending action of the open child screen. _FormClosed switches on it to choose between
    ''' FormClosedAgregarEditarEntidad and FormClosedEliminarEntidad.
    ''' </summary>
    Private Enum enActualPantallaAccion As Integer
        Nada = 0
        Agregar = 1
        Editar = 2
        Eliminar = 4
    End Enum

    ''' <summary>
    ''' Builds the form for the given company, and the order of steps matters. The grids are created
    ''' first. Handlers are attached before the rows load, so active rows already clear each other
    ''' during the first fill. The selectors exist before InicializarCamposTitulos fills them.
    ''' EsInitializado is set last, so _Resize does no layout while the form is being built.
    ''' </summary>
    Public Sub New(ByVal empresa As EmpresaEntity)
        MyBase.New()

        InitializeComponent()

        Me.ModoPantalla = Me.ModoPantalla
        _empresa = empresa

        InicializarPantalla()
        InicializarControlesPosicion()
        InicializarEventosDePantalla()
        InicializarControles()
        InicializarCamposTitulos()
        InicializarValidacion()

        EsInitializado = True

    End Sub

    ''' <summary>
    ''' Sets the window options, the header and the two grids; the add, edit and delete buttons
    ''' appear only outside Visualizar mode.
    ''' </summary>
    Private Sub InicializarPantalla()

        Me.PermiteCambiarTamano = True
        Me.PermiteCerrar = True
        Me.PantallaBackgroundPaint = New BackgroundSkinPantellaStandard

        Me.Header = "Entidades"
        Me.HeaderImage = My.Resources.EntidadAgregar_48x48

        ' Both grids must exist at this point, since every later initializer in the constructor
        ' reads them.
        _grdBancos = GridSkinPantalla.GridSkinNormal(Me.Controls, "grdBancos", 0, False)
        _grdCajas = GridSkinPantalla.GridSkinNormal(Me.Controls, "grdCajas", 0, False)

        If ModoPantalla <> enModoPantalla.Visualizar Then
            ' Buttons 1, 2 and 3 map to add, edit and delete in OpcionSelected. They use the same
            ' F3, F2 and F4 keys that _gridKeyDown handles.
            Me.SetButtonOpcion1Visible(True, My.Resources.ApunteEditar_24x24, My.Resources.ApunteEditarDes_24x24x, TomarTexto(34201), Keys.F3)
            Me.SetButtonOpcion2Visible(True, My.Resources.ApunteEditar_24x24, My.Resources.ApunteEditarDes_24x24x, TomarTexto(34202), Keys.F2)
            Me.SetButtonOpcion3Visible(True, My.Resources.ApunteEditar_24x24, My.Resources.ApunteEditarDes_24x24x, TomarTexto(34203), Keys.F4)
        End If

    End Sub

    ''' <summary>
    ''' Places only the bank grid, below the header line. The cash grid is placed later in
    ''' InicializarPantallaHeight, once the bank grid's height is known.
    ''' </summary>
    Private Sub InicializarControlesPosicion()
        Dim TOP_Y_OFFSET_Controles_Grids As Integer = -1
        Dim LEFT_X_OFFSET_Controles As Integer = -1
        Dim LEFT_X_OFFSET_Controles_Incr As Integer = -1
        Dim TOP_Y_OFFSET_Controles_Incr As Integer = -1
        Dim CONTROL_Y_Height As Integer = -1
        Dim CONTROL_Y_Height_Minimo As Integer = 175

        ' Se inicializan tops, lefts y widths de los controles.
        TOP_Y_OFFSET_Controles_Grids = Me.PantallaBackgroundPaint.CabeceraLineaTope + SchemaFuente.PantallaBorde + SchemaFuente.CamposTitulosFuenteTamano
        LEFT_X_OFFSET_Controles = SchemaFuente.PantallaBorde
        LEFT_X_OFFSET_Controles_Incr = SchemaFuente.PantallaControlesIncrHorz
        TOP_Y_OFFSET_Controles_Incr = SchemaFuente.CampoIncrementoVerticalConCabecera
        CONTROL_Y_Height = SchemaFuente.BotoneHeight

        ' === Grid 1
        _grdBancos.Top = TOP_Y_OFFSET_Controles_Grids
        ' Leaves a margin of two borders on each side. With a border of 8 and a form 700 wide,
        ' Left is 16 and Width is 700 - 32 = 668.
        _grdBancos.Left = LEFT_X_OFFSET_Controles * 2
        _grdBancos.Width = Me.Width - LEFT_X_OFFSET_Controles * 4
        _grdBancos.Enabled = True

    End Sub

    ''' <summary>
    ''' Los titulos de las columnas de las dos grillas y de sus selectores, los mismos que los de la
    ''' pantalla de entidades (ctrlPlugInCOnfiguracionEntidades).
    ''' </summary>
    Private Sub InicializarCamposTitulos()
        ' Both grids share the same caption texts from TomarTexto. The symbol column keeps its
        ' empty caption, and user field columns keep the names set when they were created.
        _grdBancos.DisplayLayout.Bands(0).Columns(COL_BancosNombre).Header.Caption = TomarTexto(12015)
        _grdBancos.DisplayLayout.Bands(0).Columns(COL_BancosSaldoInicial).Header.Caption = TomarTexto(34400)
        _grdBancos.DisplayLayout.Bands(0).Columns(COL_BancosFechaInicial).Header.Caption = TomarTexto(12010)
        _grdBancos.DisplayLayout.Bands(0).Columns(COL_BancosImporteActual).Header.Caption = TomarTexto(34401)
        _grdBancos.DisplayLayout.Bands(0).Columns(COL_BancosPrimario).Header.Caption = TomarTexto(34402)
        _grdBancos.DisplayLayout.Bands(0).Columns(COL_BancosNotas).Header.Caption = TomarTexto(12014)
        _grdCajas.DisplayLayout.Bands(0).Columns(COL_CajasNombre).Header.Caption = TomarTexto(12015)
        _grdCajas.DisplayLayout.Bands(0).Columns(COL_CajasSaldoInicial).Header.Caption = TomarTexto(34400)
        _grdCajas.DisplayLayout.Bands(0).Columns(COL_CajasFechaInicial).Header.Caption = TomarTexto(12010)
        _grdCajas.DisplayLayout.Bands(0).Columns(COL_CajasImporteActual).Header.Caption = TomarTexto(34401)
        _grdCajas.DisplayLayout.Bands(0).Columns(COL_CajasPrimario).Header.Caption = TomarTexto(34402)
        _grdCajas.DisplayLayout.Bands(0).Columns(COL_CajasNotas).Header.Caption = TomarTexto(12014)
        ' The fixed columns were registered in the selectors with empty text, so the captions just
        ' set are copied into them here. This needs the selectors that InicializarGrid creates.
        For Each strColumna As String In {COL_BancosNombre, COL_BancosSaldoInicial, COL_BancosFechaInicial, COL_BancosImporteActual, COL_BancosPrimario, COL_BancosNotas}
            _selectorColumnaBancos.LlevatTexto(strColumna, _grdBancos.DisplayLayout.Bands(0).Columns(strColumna).Header.Caption)
        Next
        For Each strColumna As String In {COL_CajasNombre, COL_CajasSaldoInicial, COL_CajasFechaInicial, COL_CajasImporteActual, COL_CajasPrimario, COL_CajasNotas}
            _selectorColumnaCajas.LlevatTexto(strColumna, _grdCajas.DisplayLayout.Bands(0).Columns(strColumna).Header.Caption)
        Next
    End Sub

    Private Sub InicializarValidacion()
        If ModoPantalla <> enModoPantalla.Visualizar Then
        End If
    End Sub

    Private Sub InicializarEventosDePantalla()


        ' The grid handlers are shared by both grids and tell them apart by sender where it
        ' matters.
        AddHandler Me.Resize, AddressOf Me._Resize

        AddHandler _grdBancos.KeyDown, AddressOf Me._gridKeyDown
        AddHandler _grdBancos.BeforeRowActivate, AddressOf Me._gridBeforeRowActivate
        AddHandler _grdBancos.BeforeRowDeactivate, AddressOf Me._gridBeforeRowDeactivate
        AddHandler _grdBancos.DoubleClickRow, AddressOf Me._gridDoubleClickRow

        AddHandler _grdCajas.KeyDown, AddressOf Me._gridKeyDown
        AddHandler _grdCajas.BeforeRowActivate, AddressOf Me._gridBeforeRowActivate
        AddHandler _grdCajas.BeforeRowDeactivate, AddressOf Me._gridBeforeRowDeactivate
        AddHandler _grdCajas.DoubleClickRow, AddressOf Me._gridDoubleClickRow

    End Sub

    Private Sub InicializarControles()

        InicializarVarias()

        InicializarGrid()

    End Sub

    Private Sub InicializarVarias()
    End Sub

    ''' <summary>
    ''' Creates both selectors, then builds each grid's columns and fills its rows, bank grid first,
    ''' and finally sizes the form from the grid heights.
    ''' </summary>
    Private Sub InicializarGrid()

        _selectorColumnaBancos = New SelectorColumna(_grdBancos)
        _selectorColumnaCajas = New SelectorColumna(_grdCajas)

        InicializarGridColumnasBancos()
        ' On the first fill no row is remembered, and the cash grid has no active row yet, so bank
        ' row 0 becomes active. The cash fill then activates its own row 0, which clears the bank
        ' grid, and restores the saved bank row, which clears the cash grid again. So bank row 0
        ' ends up active, or cash row 0 if the bank grid is empty.
        ActualizarDataDelGridBancos(False, -1)
        InicializarGridColumnasCajas()
        ActualizarDataDelGridCajas(False, -1)

        Me.InicializarPantallaHeight()

    End Sub

    ''' <summary>
    ''' Rebuilds the bank grid's columns. It creates a fresh data source with six fixed columns, one
    ''' column per user field of the company and a notes column last, then adds grid columns with
    ''' positions, widths and selector entries. The order of the data source columns fixes the slot
    ''' order of the row arrays in ActualizarDataDelGridBancos.
    ''' </summary>
    Private Sub InicializarGridColumnasBancos()
        Dim oGridBand As UltraGridBand = _grdBancos.DisplayLayout.Bands(0)
        Dim oGridColumna As UltraGridColumn
        Dim camposDeUsuario As UsuarioCamposEntidadBancoMasterCollection = Nothing
        Dim campoDeUsuario As UsuarioCamposEntidadBancoMasterEntity = Nothing
        Dim oDsGrid As Infragistics.Win.UltraWinDataSource.UltraDataSource


        ' se reinicializa el selectorColumnas
        _selectorColumnaBancos.Clear()
        _selectorColumnaBancos = New SelectorColumna(_grdBancos)


        If Not _empresa Is Nothing Then
            ' With no company given the collection is empty, so the grid gets only the seven
            ' fixed columns.
            camposDeUsuario = SoporteCamposDeUsuarios.ObtenerCamposDeUsuariosEntidadBanco(_empresa.Idempresa, False)
        Else
            camposDeUsuario = New UsuarioCamposEntidadBancoMasterCollection
        End If

        'Agregar las columnas al UltraDataSource
        oDsGrid = New Infragistics.Win.UltraWinDataSource.UltraDataSource
        ' The grid is bound to the new, still empty data source. Columns are then added between
        ' BeginInit and EndInit on both objects, so the layout is applied once at EndInit.
        _grdBancos.DataSource = oDsGrid

        CType(_grdBancos, ISupportInitialize).BeginInit()
        CType(oDsGrid, ISupportInitialize).BeginInit()

        ' Slots are 0 symbol, 1 name, 2 initial balance, 3 initial date, 4 current amount and 5
        ' primary, then the user fields, then notes. With two user fields there are nine columns
        ' and notes is slot 8.
        With oDsGrid.Band.Columns
            .Add(COL_BancosSimbolo, GetType(Bitmap))
            .Add(COL_BancosNombre, GetType(String))
            .Add(COL_BancosSaldoInicial, GetType(String))
            .Add(COL_BancosFechaInicial, GetType(String))
            .Add(COL_BancosImporteActual, GetType(String))
            .Add(COL_BancosPrimario, GetType(String))

            For Each campoDeUsuario In camposDeUsuario
                .Add(COL_BancosCampoDeUsuario & campoDeUsuario.SecuenciaUsuarioCamposEntidadBancoMaster.ToString, GetType(String))
            Next
            .Add(COL_BancosNotas, GetType(String))
        End With

        ' The symbol column is fixed at 35 pixels and is never registered in the selector.
        oGridColumna = New UltraGridColumn(COL_BancosSimbolo)
        With oGridColumna
            .CellAppearance.ImageHAlign = Infragistics.Win.HAlign.Center
            .Header.Appearance.ImageHAlign = Infragistics.Win.HAlign.Center

            .Header.Appearance.Image = Nothing
            .Header.Caption = String.Empty
            .Header.Appearance.ImageAlpha = Infragistics.Win.Alpha.UseAlphaLevel
            .CellAppearance.ImageAlpha = Infragistics.Win.Alpha.UseAlphaLevel

            .Header.VisiblePosition = 0
            .LockedWidth = True
            .Width = 35
            .MaxWidth = 35
            .MinWidth = 35
        End With
        oGridBand.Columns.AddRange(New Object() {oGridColumna})

        oGridColumna = New UltraGridColumn(COL_BancosNombre)
        With oGridColumna
            .Header.VisiblePosition = 1

            .Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
            .CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left

            .Width = 100
            .MinWidth = 20
        End With
        oGridBand.Columns.AddRange(New Object() {oGridColumna})
        ' Registered with empty text; InicializarCamposTitulos fills in the caption later.
        _selectorColumnaBancos.AddGridColumnToSelector(oGridColumna.Key, String.Empty)
        ' The name column supplies the scroll tip text.
        _grdBancos.DisplayLayout.Bands(0).ScrollTipField = oGridColumna.Key

        oGridColumna = New UltraGridColumn(COL_BancosSaldoInicial)
        With oGridColumna
            .Header.VisiblePosition = 2

            .Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
            .CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left

            .Width = 100
            .MinWidth = 20
        End With
        oGridBand.Columns.AddRange(New Object() {oGridColumna})
        _selectorColumnaBancos.AddGridColumnToSelector(oGridColumna.Key, String.Empty)

        oGridColumna = New UltraGridColumn(COL_BancosFechaInicial)

        With oGridColumna
            .Header.VisiblePosition = 3

            .Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
            .CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left

            .Width = 100
            .MinWidth = 20
        End With
        oGridBand.Columns.AddRange(New Object() {oGridColumna})
        _selectorColumnaBancos.AddGridColumnToSelector(oGridColumna.Key, String.Empty)

        oGridColumna = New UltraGridColumn(COL_BancosImporteActual)

        With oGridColumna
            .Header.VisiblePosition = 4

            .Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
            .CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left

            .Width = 100
            .MinWidth = 20
        End With
        oGridBand.Columns.AddRange(New Object() {oGridColumna})
        _selectorColumnaBancos.AddGridColumnToSelector(oGridColumna.Key, String.Empty)

        'Primario
        oGridColumna = New UltraGridColumn(COL_BancosPrimario)
        With oGridColumna
            .Header.VisiblePosition = 5

            .Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
            .CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left

            ' The primary column is fixed at 75 pixels in the bank grid.
            .Width = 75
            .MinWidth = 75
            .MaxWidth = 75
        End With
        oGridBand.Columns.AddRange(New Object() {oGridColumna})
        _selectorColumnaBancos.AddGridColumnToSelector(oGridColumna.Key, String.Empty)

        ' User field columns start hidden, at position sequence + 5: sequence 1 lands at 6, right
        ' after the primary column at 5. The header tooltip shows the field's notes only when they
        ' are non-null and non-empty. The selector gets the field's own name.
        For Each campoDeUsuario In camposDeUsuario
            oGridColumna = New UltraGridColumn(COL_BancosCampoDeUsuario & campoDeUsuario.SecuenciaUsuarioCamposEntidadBancoMaster.ToString)
            With oGridColumna
                .Header.Caption = campoDeUsuario.NombreUsuarioCamposEntidadBancoMaster
                .Header.VisiblePosition = campoDeUsuario.SecuenciaUsuarioCamposEntidadBancoMaster + 5
                .Width = 100
                .MinWidth = 20
                .Hidden = True

                If Not campoDeUsuario.TestCurrentFieldValueForNull(UsuarioCamposEntidadBancoMasterFieldIndex.NotasUsuarioCamposEntidadBancoMaster) And campoDeUsuario.NotasUsuarioCamposEntidadBancoMaster.Length > 0 Then
                    .Header.ToolTipText = campoDeUsuario.NotasUsuarioCamposEntidadBancoMaster
                Else
                    .Header.ToolTipText = String.Empty
                End If

            End With
            oGridBand.Columns.AddRange(New Object() {oGridColumna})
            _selectorColumnaBancos.AddGridColumnToSelector(oGridColumna.Key, campoDeUsuario.NombreUsuarioCamposEntidadBancoMaster)
        Next
        'Notas
        oGridColumna = New UltraGridColumn(COL_BancosNotas)
        With oGridColumna
            .Header.VisiblePosition = camposDeUsuario.Count + 6
            .Width = 100
            .MinWidth = 20
            .Hidden = True
        End With
        oGridBand.Columns.AddRange(New Object() {oGridColumna})
        _selectorColumnaBancos.AddGridColumnToSelector(oGridColumna.Key, String.Empty)

        ' Initialization ends in reverse order: the data source first, then the grid.
        CType(oDsGrid, ISupportInitialize).EndInit()

        CType(_grdBancos, ISupportInitialize).EndInit()

    End Sub

    ''' <summary>
    ''' Reloads the bank rows from the database. When bEvitarReseleccionarActivo is True, the row
    ''' for iActivoItemID becomes active again; if no ID is given, the active row's entity ID is
    ''' used, so a plain refresh keeps the selection. When it is False, iActivoItemID stays as
    ''' passed, -1 by default, which matches no row.
    ''' </summary>
    Private Sub ActualizarDataDelGridBancos(ByVal bEvitarReseleccionarActivo As Boolean, Optional ByVal iActivoItemID As Integer = -1)

        Dim oEntidades As EntidadCollection = Nothing
        Dim oRowActivo As UltraGridRow = Nothing
        Dim nUltimoSaldoPorFecha As Double = -1
        Dim dtFechaNominador As Date = Nothing

        Dim oRowGridItems() As Object
        Dim empresa As EmpresaEntity = Nothing
        Dim empresaSeleccionada As AlroVio.EmpresaSeleccionada = Nothing
        Dim usuarioConectado As AlroVio.UsuarioConectado = Nothing
        Dim usuario As UsuarioEntity = Nothing

        Dim entidad As EntidadEntity = Nothing
        Dim multiUsuarioCamposEntidadBancoMasterEntidadEntityTemp As UsuarioCamposEntidadBancoMasterEntidadEntity = Nothing

        Dim row As UltraGridRow = Nothing
        Dim iColumnsCount As Integer = -1

        ' Only a negative iActivoItemID lets the active row supply the ID. The row's Tag must hold
        ' an EntidadEntity, as every row added below does.
        If bEvitarReseleccionarActivo AndAlso (Not _grdBancos.ActiveRow Is Nothing And iActivoItemID < 0) Then
            iActivoItemID = DirectCast(_grdBancos.ActiveRow.Tag, EntidadEntity).Identidad
        End If

        empresaSeleccionada = SistemaPreferencias.EmpresaSeleccionada
        empresa = _empresa
        usuarioConectado = SistemaPreferencias.UsuarioConectado
        usuario = SistemaPreferencias.UsuarioConectado.Usuario

        ' Current amounts are balances as of the value CalendarioInfo.ObtenerUltimoDelDia gives
        ' for today, with one balance call per entity in the loop.
        dtFechaNominador = CalendarioInfo.ObtenerUltimoDelDia(Date.Today)

        'Limpiar la grilla de datos
        oEntidades = SoporteEntidades.ObtenerEntidades(_empresa.Idempresa, enDBEntidadTipo.Banco, _bMostrarActivosChecked, False)


        ' The row array has one slot per band column, for example nine with two user fields, and
        ' the same array is refilled for each entity.
        iColumnsCount = _grdBancos.DisplayLayout.Bands(0).Columns.Count

        ReDim oRowGridItems(0 To iColumnsCount - 1)

        ' Painting is suspended from here to EndUpdate while the rows are cleared and added again.
        _grdBancos.BeginUpdate()

        DirectCast(_grdBancos.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Clear()

        ' These four columns show formatted text. Each gets its own comparer, and the raw
        ' sequence, balances and date are stored in the matching cell Tags below.
        _grdBancos.DisplayLayout.Bands(0).Columns(COL_BancosSimbolo).SortComparer = New SortParaIntegerTag
        _grdBancos.DisplayLayout.Bands(0).Columns(COL_BancosSaldoInicial).SortComparer = New SortParaDoubleTag
        _grdBancos.DisplayLayout.Bands(0).Columns(COL_BancosFechaInicial).SortComparer = New SortParaFechaTag
        _grdBancos.DisplayLayout.Bands(0).Columns(COL_BancosImporteActual).SortComparer = New SortParaDoubleTag

        For Each entidad In oEntidades

            nUltimoSaldoPorFecha = SoporteEntidades.ObtenerEntidadSaldoPorFecha(entidad.Identidad, dtFechaNominador)

            ' Slots 0 to 5 are filled in data source column order; slot 0 is an icon sized to the
            ' user's row height.
            oRowGridItems(0) = ObtenerIconoParaEntidad(entidad, usuarioConectado.AlturaDeLaFila, 2)
            oRowGridItems(1) = entidad.NombreEntidad.Trim
            oRowGridItems(2) = PresentacionNumeros.GetDoubleAsMoneyString(entidad.SaldoInicialEntidad)
            oRowGridItems(3) = CalendarioInfo.ObtenerFechaCorto(entidad.FechaInicialEntidad)
            oRowGridItems(4) = PresentacionNumeros.GetDoubleAsMoneyString(nUltimoSaldoPorFecha)
            oRowGridItems(5) = AyudaGeneral.ObtenerBooleanComoString(entidad.EsPrimariaEntidad)

            ' Poner Valores de los Campos de Usuarios.
            For Each multiUsuarioCamposEntidadBancoMasterEntidadEntityTemp In entidad.GetMultiUsuarioCamposEntidadBancoMasterEntidad(False)
                ' Values of deleted field definitions are skipped, and an empty value shows as
                ' "-". The slot is sequence + 5, which is the field's data column when the
                ' sequences run 1, 2, ... in the order the columns were added: sequence 2 writes
                ' slot 7.
                If multiUsuarioCamposEntidadBancoMasterEntidadEntityTemp.GetSingleUsuarioCamposEntidadBancoMaster.EsBorradoUsuarioCamposEntidadBancoMaster = False Then
                    If multiUsuarioCamposEntidadBancoMasterEntidadEntityTemp.ValorUsuarioCamposEntidadBancoMasterEntidad.Length = 0 Then
                        oRowGridItems(multiUsuarioCamposEntidadBancoMasterEntidadEntityTemp.GetSingleUsuarioCamposEntidadBancoMaster.SecuenciaUsuarioCamposEntidadBancoMaster + 5) = "-"
                    Else
                        oRowGridItems(multiUsuarioCamposEntidadBancoMasterEntidadEntityTemp.GetSingleUsuarioCamposEntidadBancoMaster.SecuenciaUsuarioCamposEntidadBancoMaster + 5) = multiUsuarioCamposEntidadBancoMasterEntidadEntityTemp.ValorUsuarioCamposEntidadBancoMasterEntidad
                    End If
                End If
            Next

            ' Notes always take the last slot, iColumnsCount - 1, and empty notes show as "-".
            If entidad.NotasEntidad.Length = 0 Then
                oRowGridItems(iColumnsCount - 1) = "-"
            Else
                oRowGridItems(iColumnsCount - 1) = entidad.NotasEntidad
            End If

            DirectCast(_grdBancos.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Add(oRowGridItems)

            ' The row just added is the last one in the grid's Rows.
            row = _grdBancos.Rows(_grdBancos.Rows.Count - 1)
            ' The row keeps its entity, and editing, deleting and reselection all read it from
            ' Tag.
            row.Tag = entidad
            row.Cells(COL_BancosSimbolo).Tag = entidad.SecuenciaEntidad
            row.Cells(COL_BancosSaldoInicial).Tag = entidad.SaldoInicialEntidad
            row.Cells(COL_BancosFechaInicial).Tag = entidad.FechaInicialEntidad
            row.Cells(COL_BancosImporteActual).Tag = nUltimoSaldoPorFecha

            With row.Cells(COL_BancosSaldoInicial)
                ' Negative amounts use the user's colour for negative remainders, and zero or more
                ' shows in black: -150 gets that colour, 0 stays black.
                .Appearance.ForeColor = IIf(entidad.SaldoInicialEntidad >= 0, Color.Black, usuarioConectado.ColorParaRemanentesNegativos)
            End With
            With row.Cells(COL_BancosImporteActual)
                .Appearance.ForeColor = IIf(nUltimoSaldoPorFecha >= 0, Color.Black, usuarioConectado.ColorParaRemanentesNegativos)
            End With

            ' Reposicionamiento
            If entidad.Identidad = iActivoItemID Then
                oRowActivo = row
            End If

        Next

        _grdBancos.EndUpdate()

        ' Setting the first sorted column's indicator to None and then back to the saved value
        ' makes the grid sort the new rows by that column again.
        If _grdBancos.DisplayLayout.Bands(0).SortedColumns.Count > 0 Then
            With _grdBancos.DisplayLayout.Bands(0).SortedColumns(0)
                Dim sort As SortIndicator

                sort = _grdBancos.DisplayLayout.Bands(0).SortedColumns(0).SortIndicator
                .SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.None
                .SortIndicator = sort

            End With
        End If

        ' The remembered row comes first. Otherwise, if there are rows, row 0 becomes active; when
        ' the cash grid has an active row, that row is saved first and set back afterward.
        If Not oRowActivo Is Nothing Then
            _grdBancos.ActiveRow = oRowActivo
        Else
            If _grdBancos.Rows.Count > 0 And _grdCajas.ActiveRow Is Nothing Then
                _grdBancos.ActiveRow = _grdBancos.Rows(0)
            ElseIf _grdBancos.Rows.Count > 0 And Not _grdCajas.ActiveRow Is Nothing Then
                ' la de Bancos pasa por activa y la de Cajas queda como estaba.
                oRowActivo = _grdCajas.ActiveRow

                ' Activating row 0 runs _gridBeforeRowActivate, which clears the cash grid's
                ' active row. Setting the saved row again clears the bank grid, so the cash
                ' selection is kept.
                _grdBancos.ActiveRow = _grdBancos.Rows(0)
                _grdCajas.ActiveRow = oRowActivo
            End If
        End If

        ' Repaints the form after the reload.
        Me.Invalidate()

    End Sub

    ''' <summary>
    ''' Builds the cash grid the same way InicializarGridColumnasBancos builds the bank grid, using
    ''' the cash user field definitions; only the primary column's widths differ.
    ''' </summary>
    Private Sub InicializarGridColumnasCajas()
        Dim oGridBand As UltraGridBand = _grdCajas.DisplayLayout.Bands(0)
        Dim oGridColumna As UltraGridColumn
        Dim camposDeUsuario As UsuarioCamposEntidadCajaMasterCollection = Nothing
        Dim campoDeUsuario As UsuarioCamposEntidadCajaMasterEntity = Nothing
        Dim oDsGrid As Infragistics.Win.UltraWinDataSource.UltraDataSource

        ' se reinicializa el selectorColumnas
        _selectorColumnaCajas.Clear()
        _selectorColumnaCajas = New SelectorColumna(_grdCajas)

        ' With no company there are no user field columns in this grid either.
        If Not _empresa Is Nothing Then
            camposDeUsuario = SoporteCamposDeUsuarios.ObtenerCamposDeUsuariosEntidadCaja(_empresa.Idempresa, False)
        Else
            camposDeUsuario = New UsuarioCamposEntidadCajaMasterCollection
        End If

        'Agregar las columnas al UltraDataSource
        oDsGrid = New Infragistics.Win.UltraWinDataSource.UltraDataSource
        _grdCajas.DataSource = oDsGrid

        CType(_grdCajas, ISupportInitialize).BeginInit()
        CType(oDsGrid, ISupportInitialize).BeginInit()

        ' Same slot order as the bank grid; the row arrays in ActualizarDataDelGridCajas depend on
        ' it.
        With oDsGrid.Band.Columns
            .Add(COL_CajasSimbolo, GetType(Bitmap))
            .Add(COL_CajasNombre, GetType(String))
            .Add(COL_CajasSaldoInicial, GetType(String))
            .Add(COL_CajasFechaInicial, GetType(String))
            .Add(COL_CajasImporteActual, GetType(String))
            .Add(COL_CajasPrimario, GetType(String))
            For Each campoDeUsuario In camposDeUsuario
                .Add(COL_CajasCampoDeUsuario & campoDeUsuario.SecuenciaUsuarioCamposEntidadCajaMaster.ToString, GetType(String))
            Next
            .Add(COL_CajasNotas, GetType(String))
        End With

        oGridColumna = New UltraGridColumn(COL_CajasSimbolo)
        With oGridColumna
            .CellAppearance.ImageHAlign = Infragistics.Win.HAlign.Center
            .Header.Appearance.ImageHAlign = Infragistics.Win.HAlign.Center

            .Header.Appearance.Image = Nothing
            .Header.Caption = String.Empty
            .Header.Appearance.ImageAlpha = Infragistics.Win.Alpha.UseAlphaLevel
            .CellAppearance.ImageAlpha = Infragistics.Win.Alpha.UseAlphaLevel

            .Header.VisiblePosition = 0
            .LockedWidth = True
            .Width = 35
            .MaxWidth = 35
            .MinWidth = 35
        End With
        oGridBand.Columns.AddRange(New Object() {oGridColumna})

        oGridColumna = New UltraGridColumn(COL_CajasNombre)
        With oGridColumna
            .Header.VisiblePosition = 1

            .Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
            .CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left

            .Width = 100
            .MinWidth = 20
        End With
        oGridBand.Columns.AddRange(New Object() {oGridColumna})
        _selectorColumnaCajas.AddGridColumnToSelector(oGridColumna.Key, String.Empty)
        _grdCajas.DisplayLayout.Bands(0).ScrollTipField = oGridColumna.Key

        oGridColumna = New UltraGridColumn(COL_CajasSaldoInicial)
        With oGridColumna
            .Header.VisiblePosition = 2

            .Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
            .CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left

            .Width = 100
            .MinWidth = 20
        End With
        oGridBand.Columns.AddRange(New Object() {oGridColumna})
        _selectorColumnaCajas.AddGridColumnToSelector(oGridColumna.Key, String.Empty)

        oGridColumna = New UltraGridColumn(COL_CajasFechaInicial)

        With oGridColumna
            .Header.VisiblePosition = 3

            .Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
            .CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left

            .Width = 100
            .MinWidth = 20
        End With
        oGridBand.Columns.AddRange(New Object() {oGridColumna})
        _selectorColumnaCajas.AddGridColumnToSelector(oGridColumna.Key, String.Empty)

        oGridColumna = New UltraGridColumn(COL_CajasImporteActual)

        With oGridColumna
            .Header.VisiblePosition = 4

            .Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
            .CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left

            .Width = 100
            .MinWidth = 20
        End With
        oGridBand.Columns.AddRange(New Object() {oGridColumna})
        _selectorColumnaCajas.AddGridColumnToSelector(oGridColumna.Key, String.Empty)

        'Primario
        oGridColumna = New UltraGridColumn(COL_CajasPrimario)
        With oGridColumna
            .Header.VisiblePosition = 5

            .Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
            .CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left

            ' Unlike the bank grid, the primary column here starts at 50 pixels and can be resized
            ' between 20 and 100.
            .Width = 50
            .MinWidth = 20
            .MaxWidth = 100
        End With
        oGridBand.Columns.AddRange(New Object() {oGridColumna})
        _selectorColumnaCajas.AddGridColumnToSelector(oGridColumna.Key, String.Empty)

        ' Cash user fields follow the same position rule, sequence + 5, start hidden and get their
        ' notes as a tooltip.
        For Each campoDeUsuario In camposDeUsuario
            oGridColumna = New UltraGridColumn(COL_CajasCampoDeUsuario & campoDeUsuario.SecuenciaUsuarioCamposEntidadCajaMaster.ToString)
            With oGridColumna
                .Header.Caption = campoDeUsuario.NombreUsuarioCamposEntidadCajaMaster
                .Header.VisiblePosition = campoDeUsuario.SecuenciaUsuarioCamposEntidadCajaMaster + 5
                .Width = 100
                .MinWidth = 20
                .Hidden = True
                If Not campoDeUsuario.TestCurrentFieldValueForNull(UsuarioCamposEntidadCajaMasterFieldIndex.NotasUsuarioCamposEntidadCajaMaster) And campoDeUsuario.NotasUsuarioCamposEntidadCajaMaster.Length > 0 Then
                    .Header.ToolTipText = campoDeUsuario.NotasUsuarioCamposEntidadCajaMaster
                Else
                    .Header.ToolTipText = String.Empty
                End If
            End With
            oGridBand.Columns.AddRange(New Object() {oGridColumna})
            _selectorColumnaCajas.AddGridColumnToSelector(oGridColumna.Key, campoDeUsuario.NombreUsuarioCamposEntidadCajaMaster)
        Next
        'Notas
        oGridColumna = New UltraGridColumn(COL_CajasNotas)
        With oGridColumna
            ' Notes sit after the last user field, at count + 6.
            .Header.VisiblePosition = camposDeUsuario.Count + 6
            .Width = 100
            .MinWidth = 20
            .Hidden = True
        End With
        oGridBand.Columns.AddRange(New Object() {oGridColumna})
        _selectorColumnaCajas.AddGridColumnToSelector(oGridColumna.Key, String.Empty)

        CType(oDsGrid, ISupportInitialize).EndInit()

        CType(_grdCajas, ISupportInitialize).EndInit()

    End Sub

    ''' <summary>
    ''' Reloads the cash rows the same way ActualizarDataDelGridBancos reloads the bank rows: same
    ''' slots, tags, colours and reselection rules, with the two grids' roles swapped when choosing
    ''' the active row.
    ''' </summary>
    Private Sub ActualizarDataDelGridCajas(ByVal bEvitarReseleccionarActivo As Boolean, Optional ByVal iActivoItemID As Integer = -1)

        Dim oEntidades As EntidadCollection = Nothing
        Dim oRowActivo As UltraGridRow = Nothing
        Dim nUltimoSaldoPorFecha As Double = -1
        Dim dtFechaNominador As Date = Nothing

        ' Holds six slots only until the ReDim below resizes it to the band's column count.
        Dim oRowGridItems(5) As Object
        Dim empresa As EmpresaEntity = Nothing
        Dim empresaSeleccionada As AlroVio.EmpresaSeleccionada = Nothing
        Dim usuarioConectado As AlroVio.UsuarioConectado = Nothing
        Dim usuario As UsuarioEntity = Nothing

        Dim entidad As EntidadEntity = Nothing
        Dim multiUsuarioCamposEntidadCajaMasterEntidadEntityTemp As UsuarioCamposEntidadCajaMasterEntidadEntity = Nothing

        Dim row As UltraGridRow = Nothing
        Dim iColumnsCount As Integer = -1

        ' A negative iActivoItemID lets the active cash row supply the ID to reselect.
        If bEvitarReseleccionarActivo AndAlso (Not _grdCajas.ActiveRow Is Nothing And iActivoItemID < 0) Then
            iActivoItemID = DirectCast(_grdCajas.ActiveRow.Tag, EntidadEntity).Identidad
        End If

        empresaSeleccionada = SistemaPreferencias.EmpresaSeleccionada
        empresa = _empresa
        usuarioConectado = SistemaPreferencias.UsuarioConectado
        usuario = SistemaPreferencias.UsuarioConectado.Usuario

        ' Balances are taken as of the same end-of-today value that the bank grid uses.
        dtFechaNominador = CalendarioInfo.ObtenerUltimoDelDia(Date.Today)

        'Limpiar la grilla de datos
        oEntidades = SoporteEntidades.ObtenerEntidades(_empresa.Idempresa, enDBEntidadTipo.Caja, False, False)

        iColumnsCount = _grdCajas.DisplayLayout.Bands(0).Columns.Count

        ReDim oRowGridItems(0 To iColumnsCount - 1)

        _grdCajas.BeginUpdate()

        DirectCast(_grdCajas.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Clear()

        ' Same comparers as the bank grid, with the raw values stored in the cell Tags further
        ' down.
        _grdCajas.DisplayLayout.Bands(0).Columns(COL_CajasSimbolo).SortComparer = New SortParaIntegerTag
        _grdCajas.DisplayLayout.Bands(0).Columns(COL_CajasSaldoInicial).SortComparer = New SortParaDoubleTag
        _grdCajas.DisplayLayout.Bands(0).Columns(COL_CajasFechaInicial).SortComparer = New SortParaFechaTag
        _grdCajas.DisplayLayout.Bands(0).Columns(COL_CajasImporteActual).SortComparer = New SortParaDoubleTag

        For Each entidad In oEntidades

            nUltimoSaldoPorFecha = SoporteEntidades.ObtenerEntidadSaldoPorFecha(entidad.Identidad, dtFechaNominador)

            oRowGridItems(0) = ObtenerIconoParaEntidad(entidad, usuarioConectado.AlturaDeLaFila, 2)
            oRowGridItems(1) = entidad.NombreEntidad.Trim
            oRowGridItems(2) = PresentacionNumeros.GetDoubleAsMoneyString(entidad.SaldoInicialEntidad)
            oRowGridItems(3) = CalendarioInfo.ObtenerFechaCorto(entidad.FechaInicialEntidad)
            oRowGridItems(4) = PresentacionNumeros.GetDoubleAsMoneyString(nUltimoSaldoPorFecha)
            oRowGridItems(5) = AyudaGeneral.ObtenerBooleanComoString(entidad.EsPrimariaEntidad)


            ' Poner Valores de los Campos de Usuarios.
            For Each multiUsuarioCamposEntidadCajaMasterEntidadEntityTemp In entidad.GetMultiUsuarioCamposEntidadCajaMasterEntidad(False)
                ' Deleted field definitions are skipped, and an empty value shows "-" in slot
                ' sequence + 5.
                If multiUsuarioCamposEntidadCajaMasterEntidadEntityTemp.GetSingleUsuarioCamposEntidadCajaMaster.EsBorradoUsuarioCamposEntidadCajaMaster = False Then
                    If multiUsuarioCamposEntidadCajaMasterEntidadEntityTemp.ValorUsuarioCamposEntidadCajaMasterEntidad.Length = 0 Then
                        oRowGridItems(multiUsuarioCamposEntidadCajaMasterEntidadEntityTemp.GetSingleUsuarioCamposEntidadCajaMaster.SecuenciaUsuarioCamposEntidadCajaMaster + 5) = "-"
                    Else
                        oRowGridItems(multiUsuarioCamposEntidadCajaMasterEntidadEntityTemp.GetSingleUsuarioCamposEntidadCajaMaster.SecuenciaUsuarioCamposEntidadCajaMaster + 5) = multiUsuarioCamposEntidadCajaMasterEntidadEntityTemp.ValorUsuarioCamposEntidadCajaMasterEntidad
                    End If
                End If
            Next
            ' Notes fill the last slot, with "-" when empty.
            If entidad.NotasEntidad.Length = 0 Then
                oRowGridItems(iColumnsCount - 1) = "-"
            Else
                oRowGridItems(iColumnsCount - 1) = entidad.NotasEntidad
            End If

            DirectCast(_grdCajas.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Add(oRowGridItems)

            row = _grdCajas.Rows(_grdCajas.Rows.Count - 1)
            ' The entity stays on the row's Tag for edit, delete and reselection.
            row.Tag = entidad
            row.Cells(COL_CajasSimbolo).Tag = entidad.SecuenciaEntidad
            row.Cells(COL_CajasSaldoInicial).Tag = entidad.SaldoInicialEntidad
            row.Cells(COL_CajasFechaInicial).Tag = entidad.FechaInicialEntidad
            row.Cells(COL_CajasImporteActual).Tag = nUltimoSaldoPorFecha

            With row.Cells(COL_CajasSaldoInicial)
                ' Negative amounts take the user's colour for negative remainders.
                .Appearance.ForeColor = IIf(entidad.SaldoInicialEntidad >= 0, Color.Black, usuarioConectado.ColorParaRemanentesNegativos)
            End With
            With row.Cells(COL_CajasImporteActual)
                .Appearance.ForeColor = IIf(nUltimoSaldoPorFecha >= 0, Color.Black, usuarioConectado.ColorParaRemanentesNegativos)
            End With

            ' Reposicionamiento
            If entidad.Identidad = iActivoItemID Then
                oRowActivo = row
            End If

        Next

        _grdCajas.EndUpdate()

        ' Resets the sort indicator to apply the current sort to the new rows.
        If _grdCajas.DisplayLayout.Bands(0).SortedColumns.Count > 0 Then
            With _grdCajas.DisplayLayout.Bands(0).SortedColumns(0)
                Dim sort As SortIndicator

                sort = _grdCajas.DisplayLayout.Bands(0).SortedColumns(0).SortIndicator
                .SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.None
                .SortIndicator = sort

            End With
        End If

        ' The remembered row is made active. Otherwise the first row is activated, unless a bank
        ' row is active: that one is kept.
        If Not oRowActivo Is Nothing Then
            _grdCajas.ActiveRow = oRowActivo

        ElseIf _grdCajas.Rows.Count > 0 And _grdBancos.ActiveRow Is Nothing Then
            _grdCajas.ActiveRow = _grdCajas.Rows(0)

        ElseIf _grdCajas.Rows.Count > 0 And Not _grdBancos.ActiveRow Is Nothing Then
            ' Activating cash row 0 clears the bank grid's active row. Setting the saved bank row
            ' again clears the cash grid, so the bank row stays the only active one.
            oRowActivo = _grdBancos.ActiveRow

            _grdCajas.ActiveRow = _grdCajas.Rows(0)
            _grdBancos.ActiveRow = oRowActivo
        End If

        Me.Invalidate()

    End Sub

    ''' <summary>
    ''' Gives each grid the height of its header plus five rows and stacks the cash grid one border
    ''' below the bank grid. With a header of 25, a row of 20 and a border of 8, each grid is 125
    ''' high, the cash top is the bank top + 133, and the form adds a button strip and 24 more below
    ''' it. That height becomes the form's minimum height, with a minimum width of 550.
    ''' </summary>
    Private Sub InicializarPantallaHeight()
        Dim TOP_Y_OFFSET_Controles_Grids As Integer = -1
        Dim Grids_OffSet As Integer = -1
        Dim Posiciones As Integer = -1
        Dim CONTROL_Y_Height_Minimo As Integer = -1
        Dim LEFT_X_OFFSET_Controles_BottonsOpciones As Integer = -1
        Dim LEFT_X_OFFSET_BotonOpciones As Integer = -1
        Dim LEFT_X_OFFSET_Controles_Botones As Integer = -1
        Dim font As Font = Nothing

        ' Each grid shows its header and five rows; the cash grid sits under the bank grid and the
        ' form ends one button strip and three borders below it, as _Resize keeps it.
        TOP_Y_OFFSET_Controles_Grids = _grdBancos.Top
        Grids_OffSet = SchemaFuente.PantallaBorde
        CONTROL_Y_Height_Minimo = SchemaFuente.GridAlturaCabecera + SchemaFuente.GridAlturaCampo * 5

        _grdBancos.Height = CONTROL_Y_Height_Minimo
        _grdCajas.Top = TOP_Y_OFFSET_Controles_Grids + CONTROL_Y_Height_Minimo + Grids_OffSet
        _grdCajas.Left = _grdBancos.Left
        _grdCajas.Width = _grdBancos.Width
        _grdCajas.Height = CONTROL_Y_Height_Minimo

        Me.Height = _grdCajas.Top + _grdCajas.Height + SchemaFuente.BotoneHeight + SchemaFuente.PantallaBorde * 3
        Me.MinimumSize = New System.Drawing.Size(550, Me.Height)

    End Sub

#End Region

#Region "Pantalla _EventosDePantalla"

    ''' <summary>
    ''' Does nothing until construction has finished. The width keeps two borders of margin on each
    ''' side. The height below the bank grid's top, minus a button strip and four borders, is split
    ''' in two by integer division. For a form 600 high, bank top 80, button 30 and border 8: (600 -
    ''' (80 + 30 + 32)) \ 2 = 229, so the cash grid starts at 80 + 229 + 8 = 317 and is also 229
    ''' high.
    ''' </summary>
    Private Sub _Resize(ByVal sender As Object, ByVal e As EventArgs)
        Dim LEFT_X_OFFSET_Controles As Integer = -1
        Dim CONTROL_Y_Height As Integer = -1

        If Me.EsInitializado Then

            LEFT_X_OFFSET_Controles = SchemaFuente.PantallaBorde
            CONTROL_Y_Height = SchemaFuente.BotoneHeight

            ' Both grids take the form's width and share its height above the button strip.
            _grdBancos.Width = Me.Width - LEFT_X_OFFSET_Controles * 4
            _grdCajas.Width = _grdBancos.Width
            _grdBancos.Height = (Me.Height - (_grdBancos.Top + CONTROL_Y_Height + LEFT_X_OFFSET_Controles * 4)) \ 2
            _grdCajas.Top = _grdBancos.Top + _grdBancos.Height + LEFT_X_OFFSET_Controles
            _grdCajas.Height = _grdBancos.Height
        End If

    End Sub


    ''' <summary>
    ''' Handles keys in both grids, and only when no modifier key is held. Enter or F2 edits the
    ''' active row, F3 adds, F4 deletes and Escape goes to _OnEscape; keys pressed with Shift, Ctrl
    ''' or Alt do nothing here.
    ''' </summary>
    Private Sub _gridKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)

        If e.Modifiers = Keys.None Then

            ' permiten reemplazar el standarKeyDown.

            Select Case e.KeyCode
                Case Keys.Enter, Keys.F2
                    ManejarEntidadEditar()

                Case Keys.F3
                    ManejarEntidadAgregar()

                Case Keys.F4
                    ManejarEntidadEliminar()

                Case Keys.Escape
                    Me._OnEscape()

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Handles row activation in both grids. It styles the row about to become active and clears
    ''' the other grid's active row. The refresh methods depend on this when they set ActiveRow on
    ''' one grid and then the other: the last assignment decides which grid keeps its row.
    ''' </summary>
    Private Sub _gridBeforeRowActivate(ByVal sender As Object, ByVal e As RowEventArgs)
        Dim oRow As UltraGridRow = Nothing
        Dim apunteEntidad As ApunteEntity = Nothing
        Dim nBalanceValorAcumulado As Double = -1

        If Not e.Row Is Nothing Then
            oRow = e.Row

            ' Color de Fila Activo 
            With oRow
                ' Alpha 125 with a vertical blue gradient and bold text marks the active row.
                .Appearance.AlphaLevel = 125
                .Appearance.BorderAlpha = Infragistics.Win.Alpha.Transparent

                .Appearance.BackColorAlpha = Infragistics.Win.Alpha.Opaque
                .Appearance.BackColor = Color.CornflowerBlue
                .Appearance.BackColor2 = Color.LightBlue
                .Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
                .Appearance.ForegroundAlpha = Infragistics.Win.Alpha.UseAlphaLevel
                .Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
            End With

            ' Only one grid keeps an active row, so edit and delete act on the row just chosen.
            If sender Is _grdBancos Then
                _grdCajas.ActiveRow = Nothing
            Else
                _grdBancos.ActiveRow = Nothing
            End If

        End If

    End Sub


    Private Sub _gridBeforeRowDeactivate(ByVal sender As Object, ByVal e As CancelEventArgs)
        Dim apunteEntidad As ApunteEntity = Nothing
        Dim nBalanceValorAcumulado As Double = -1

        Dim oRow As UltraGridRow = Nothing

    End Sub


    ''' <summary>
    ''' Double-clicking a row in either grid opens the editor, just like Enter or F2.
    ''' </summary>
    Private Sub _gridDoubleClickRow(ByVal sender As Object, ByVal e As DoubleClickRowEventArgs)

        Me.ManejarEntidadEditar()

    End Sub

#End Region

#Region "Pantalla _AccionesDeLaPantalla"

    ''' <summary>
    ''' Option numbers 1, 2 and 3 are the buttons set in InicializarPantalla: add, edit and delete.
    ''' </summary>
    Protected Overrides Sub OpcionSelected(ByVal iNroDeOpcion As Integer)

        Select Case iNroDeOpcion
            Case 1
                ManejarEntidadAgregar()
            Case 2
                ManejarEntidadEditar()
            Case 3
                ManejarEntidadEliminar()

        End Select

    End Sub


    ''' <summary>
    ''' Opens an empty editor in Agregar mode without blocking. Show(Me) returns at once, so the
    ''' FormClosed handler added afterward still receives the close, and the recorded action tells
    ''' _FormClosed to refresh.
    ''' </summary>
    Private Sub ManejarEntidadAgregar()

        _frmActualPantalla = New frmEntidadAgregarEditarVisualizar(enModoPantalla.Agregar)
        _frmActualPantalla.Show(Me)

        _actualPantallaAccion = enActualPantallaAccion.Agregar

        AddHandler _frmActualPantalla.FormClosed, AddressOf Me._FormClosed

    End Sub

    ''' <summary>
    ''' Edits the entity of whichever grid has an active row, checking the bank grid first;
    ''' activation normally leaves only one grid with an active row. Nothing happens when neither
    ''' grid has one.
    ''' </summary>
    Private Sub ManejarEntidadEditar()

        If Not _grdBancos.ActiveRow Is Nothing Or Not _grdCajas.ActiveRow Is Nothing Then

            If Not _grdBancos.ActiveRow Is Nothing Then
                _frmActualPantalla = New frmEntidadAgregarEditarVisualizar(enModoPantalla.Editar, DirectCast(_grdBancos.ActiveRow.Tag, EntidadEntity))
            Else
                _frmActualPantalla = New frmEntidadAgregarEditarVisualizar(enModoPantalla.Editar, DirectCast(_grdCajas.ActiveRow.Tag, EntidadEntity))
            End If

            _frmActualPantalla.Show(Me)

            _actualPantallaAccion = enActualPantallaAccion.Editar

            AddHandler _frmActualPantalla.FormClosed, AddressOf Me._FormClosed

        End If

    End Sub

    ''' <summary>
    ''' Chooses which message box to show for deleting the selected entity, tags the box with the
    ''' entity and shows it without blocking. The actual delete or deactivation happens in
    ''' FormClosedEliminarEntidad once the box closes.
    ''' </summary>
    Private Sub ManejarEntidadEliminar()
        Dim entidad As EntidadEntity = Nothing
        Dim iNroDeEntidadesActivos As Integer = -1
        Dim sMessage As String = String.Empty

        If Not _grdBancos.ActiveRow Is Nothing Or Not _grdCajas.ActiveRow Is Nothing Then
            If Not _grdBancos.ActiveRow Is Nothing Then
                entidad = DirectCast(_grdBancos.ActiveRow.Tag, EntidadEntity)
            Else
                entidad = DirectCast(_grdCajas.ActiveRow.Tag, EntidadEntity)
            End If

            ' ContarEntidadesActivos.
            iNroDeEntidadesActivos = SoporteEntidades.ObtenerEntidadContarParaEntidadTipo(_empresa.Idempresa, enDBEntidadTipo.Banco, False)
            ' Bank and cash counts are added together: one bank and no cash boxes gives a total of
            ' 1.
            iNroDeEntidadesActivos = iNroDeEntidadesActivos + SoporteEntidades.ObtenerEntidadContarParaEntidadTipo(_empresa.Idempresa, enDBEntidadTipo.Caja, False)

            ' Deleting is refused when the total is 1 or less and this entity is active, for
            ' example when deleting that single active bank; the warning offers only OK.
            If iNroDeEntidadesActivos <= 1 And entidad.EsActivoEntidad Then
                ' No puede eliminar la ultima entidad.
                sMessage = TomarTexto(35601)

                _frmActualPantalla = New frmMsgBox(TomarTexto(34203), sMessage, frmMsgBox.enMsgBoxTipo.Advertencia, frmMsgBox.enMsgBoxBotones.OK)

            Else
                ' The entry count chooses the box: no entries gives a Yes/No question, any entries
                ' give an OK-only warning.
                If (SoporteEntidades.ObtenerNroApuntesPorEntidad(entidad.Identidad) = 0) Then
                    ' Si no tiene apuntes, entonces se puede eliminar la entidad :)
                    sMessage = TomarTextoConArgs(35602, entidad.NombreEntidad.Trim)
                    _frmActualPantalla = New frmMsgBox("Entidad Eliminar", sMessage, frmMsgBox.enMsgBoxTipo.Pregunta, frmMsgBox.enMsgBoxBotones.SiNo)

                Else
                    ' Si tiene apuntes, entonces no es posible eliminar la entidad :(, debe desactivar
                    sMessage = TomarTextoConArgs(35603, entidad.NombreEntidad.Trim)
                    _frmActualPantalla = New frmMsgBox(TomarTexto(34203), sMessage, frmMsgBox.enMsgBoxTipo.Advertencia, frmMsgBox.enMsgBoxBotones.OK)

                End If
            End If


            ' The entity travels on the box's Tag to FormClosedEliminarEntidad.
            _frmActualPantalla.Tag = entidad

            _frmActualPantalla.Show(Me)

            ' Eliminar is recorded here, and _FormClosed also treats any closing frmMsgBox as
            ' Eliminar.
            _actualPantallaAccion = enActualPantallaAccion.Eliminar

            AddHandler _frmActualPantalla.FormClosed, AddressOf Me._FormClosed

        End If

    End Sub


    ''' <summary>
    ''' Always returns True.
    ''' </summary>
    Protected Overrides Function Validar() As Boolean
        Dim bResult As Boolean = True

        bResult = True

        Return bResult

    End Function


    ''' <summary>
    ''' Always returns True.
    ''' </summary>
    Protected Overrides Function Aceptar() As Boolean
        Dim bResult As Boolean = True

        bResult = True

        Return bResult
    End Function


    ''' <summary>
    ''' Handles the close of any child screen. The screen is taken from sender, so it is the one
    ''' that actually closed, and its handler is removed before the screen is disposed.
    ''' </summary>
    Private Sub _FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)

        _frmActualPantalla = DirectCast(sender, Form)
        RemoveHandler _frmActualPantalla.FormClosed, AddressOf Me._FormClosed

        ' A closing frmMsgBox always means delete. Any other screen that closes while Eliminar is
        ' pending is handled as an edit, so an editor's OK still refreshes the grids.
        If TypeOf _frmActualPantalla Is frmMsgBox Then
            _actualPantallaAccion = enActualPantallaAccion.Eliminar
        ElseIf _actualPantallaAccion = enActualPantallaAccion.Eliminar Then
            _actualPantallaAccion = enActualPantallaAccion.Editar
        End If

        Select Case _actualPantallaAccion
            Case enActualPantallaAccion.Agregar
                ' Agregar Entidad.
                FormClosedAgregarEditarEntidad()

            Case enActualPantallaAccion.Editar
                ' Editar Entidad.
                FormClosedAgregarEditarEntidad()

            Case enActualPantallaAccion.Eliminar
                ' Elimnar Entidad.
                FormClosedEliminarEntidad()
        End Select

        ' The closed screen is disposed only after its result has been read, and the field is
        ' cleared for the next action.
        _frmActualPantalla.Dispose()
        _frmActualPantalla = Nothing

    End Sub


    ''' <summary>
    ''' Refreshes the grids after the editor closes with OK. A returned entity reloads only its own
    ''' grid and reselects it: editing bank 17 calls ActualizarDataDelGridBancos(True, 17). With no
    ''' entity, both grids reload and the first-row rules apply.
    ''' </summary>
    Private Sub FormClosedAgregarEditarEntidad()
        Dim frmEntidad As frmEntidadAgregarEditarVisualizar = Nothing

        ' The assignment narrows Form to the editor type; _FormClosed sends every screen that is
        ' not a frmMsgBox here.
        frmEntidad = _frmActualPantalla
        If frmEntidad.ResultadoDePantalla = enResultadoDePantalla.OK Then
            If Not frmEntidad.Entidad Is Nothing Then
                Select Case frmEntidad.Entidad.IdentidadTipo
                    Case enDBEntidadTipo.Banco
                        ActualizarDataDelGridBancos(True, frmEntidad.Entidad.Identidad)

                    Case enDBEntidadTipo.Caja
                        ActualizarDataDelGridCajas(True, frmEntidad.Entidad.Identidad)

                End Select
            Else
                ActualizarDataDelGridBancos(False)
                ActualizarDataDelGridCajas(False)
            End If

        End If

    End Sub


    ''' <summary>
    ''' Carries out a confirmed delete. An entity with no entries is removed, and the company's
    ''' initial balance date is updated. An entity with entries is deactivated instead, the change
    ''' is logged, and its row is reselected. Any exception shows a modal error with the entity's
    ''' name and the innermost exception message.
    ''' </summary>
    Private Sub FormClosedEliminarEntidad()
        Dim bIsEntidadBanco As Boolean
        Dim entidad As EntidadEntity = Nothing
        Dim sInnerException As String = String.Empty

        bIsEntidadBanco = False

        ' Only a Si result does anything.
        If DirectCast(_frmActualPantalla, IPantallaStandard).ResultadoDePantalla = enResultadoDePantalla.Si Then
            entidad = DirectCast(_frmActualPantalla.Tag, EntidadEntity)
            bIsEntidadBanco = (entidad.IdentidadTipo = enDBEntidadTipo.Banco)

            Try
                ' Entries are fetched again here instead of reusing the count taken when the box
                ' was opened.
                If DirectCast(entidad.GetMultiApunte(True), ApunteCollection).Count = 0 Then
                    ' Entonces se puede eliminar de la DB
                    SoporteEntidades.EliminarEntidad(entidad)

                    'Actualizar informacion del entorno de trabajo.
                    SistemaPreferencias.EmpresaSeleccionada.LlevarFechaSaldoInicial()

                    ' The deleted row is gone, so the grid reloads without reselection.
                    If bIsEntidadBanco Then
                        ActualizarDataDelGridBancos(False)
                    Else
                        ActualizarDataDelGridCajas(False)
                    End If

                Else
                    ' Entonces sencillamente marcamos el Soft lock.
                    If entidad.EsActivoEntidad Then
                        ' The flag is set to False before saving, so the log below records the old
                        ' value as Not EsActivoEntidad, which is True, and the new value as False.
                        entidad.EsActivoEntidad = False
                        SoporteEntidades.EditarEntidad(entidad, True, Nothing)

                        ' The log text is built from "##**n**##" tokens with n replaced by a
                        ' language text ID: "##**12047**##" names the field, followed by the old
                        ' and new values in [..]->[..].
                        Call SoporteChangeLog.AgregarChangeLog(_empresa.Idempresa, _
                            SistemaPreferencias.UsuarioConectado.Usuario.Idusuario, _
                            entidad.Identidad, _
                            enDBChangeLogArea.Entidad, enDBChangeLogAccionTipo.Editar, _
                            "##**n**##".Replace("n", (12047).ToString) & " [" & "##**n**##".Replace("n", AyudaGeneral.ObtenerBooleanComoIdiomaID(Not entidad.EsActivoEntidad).ToString).ToString & "]->[" & "##**n**##".Replace("n", AyudaGeneral.ObtenerBooleanComoIdiomaID(entidad.EsActivoEntidad).ToString).ToString & "]", _
                            Nothing)

                        If bIsEntidadBanco Then
                            ' Reselects the entity by ID if the reload still lists it; otherwise
                            ' the first-row rules apply.
                            ActualizarDataDelGridBancos(True, entidad.Identidad)
                        Else
                            ActualizarDataDelGridCajas(True, entidad.Identidad)
                        End If
                    Else
                        ' The entity is already inactive, so nothing is saved and the grid only
                        ' reloads.
                        If bIsEntidadBanco Then
                            ActualizarDataDelGridBancos(False)
                        Else
                            ActualizarDataDelGridCajas(False)
                        End If
                    End If
                End If
            Catch ex As Exception
                ' The error text adds two line breaks and the innermost exception message after
                ' the entity's name.
                sInnerException = System.Environment.NewLine & System.Environment.NewLine & TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
                AyudaPantalla.MostrarMensajeModal(Me, "Eliminar Entidad", "No es posible eliminar la entidad. Error: " & entidad.NombreEntidad & sInnerException, frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, "", "", "")
            End Try

        End If

    End Sub

#End Region

End Class
