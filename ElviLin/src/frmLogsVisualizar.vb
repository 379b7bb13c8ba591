' Shows the change-log history of one record without allowing edits. The constructor takes the log
' area, the record id and whether a details view is allowed, then runs a fixed chain of setup
' steps: build the grid, fill the area and record-name boxes, load the log rows and size the
' window. Each grid row keeps its ChangeLogEntity in its Tag. The Enter key, a row double-click
' and option button 1 all read the active row's Tag to open frmLogDetalles modally. The
' _bGridTieneItems flag is set while rows are loaded and decides whether a no-items text is
' painted under the grid header, both at setup and on every later resize.
Option Strict On
Option Explicit On
Option Infer Off

Imports MitaVo.SoporteDeIdiomas
Imports CysaTo.EntityClasses
Imports CysaTo.FactoryClasses
Imports GTAccesoCapaDatosSoporte
Imports RalvoNia
Imports DorraVik
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinDataSource
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports CysaTo.CollectionClasses

Public Class frmLogsVisualizar
    Inherits frmBase

    ''' <summary>
    ''' Created in InicializarPantalla by GridSkinPantalla. The layout, event, grid and sizing steps
    ''' all use it, so that step must run first.
    ''' </summary>
    Private _grdLogs As UltraGrid = Nothing
    ''' <summary>
    ''' Built in InicializarGrid around _grdLogs. Each of the four columns is registered with it
    ''' under its caption text.
    ''' </summary>
    Private _selectorColumna As SelectorColumna = Nothing

    ''' <summary>
    ''' These keys are shared by the UltraDataSource columns and the band 0 grid columns. A grid
    ''' column binds to the data column with the same key, so both sides must use identical keys.
    ''' </summary>
    Private Const COL_Fecha As String = "colFecha"
    Private Const COL_Usuario As String = "colUsuario"
    Private Const COL_TipoAccion As String = "colTipoAccion"
    Private Const COL_Accion As String = "colAccion"

    ''' <summary>
    ''' Which kind of record the log belongs to. It selects the window header, the name-box title,
    ''' the lookup used for the record name and the log query.
    ''' </summary>
    Private _changeLogArea As enDBChangeLogArea = enDBChangeLogArea.Apunte
    ''' <summary>
    ''' Id of the record whose log is shown. It is passed unchanged to the area's lookup and to
    ''' ObtenerChangeLogsParaItem.
    ''' </summary>
    Private _iItemID As Integer = -1
    ''' <summary>
    ''' Set by InicializarDataDelGrid. When False, the empty-grid message is drawn at setup and kept
    ''' in place by _Resize.
    ''' </summary>
    Private _bGridTieneItems As Boolean = False
    ''' <summary>
    ''' Enables the details option button and the Enter and double-click shortcuts that open a
    ''' single log entry.
    ''' </summary>
    Private _bMostrarDetalles As Boolean = False

    ''' <summary>
    ''' Key under which the empty-grid text is registered with the background painter, so _Resize
    ''' can later move the same text.
    ''' </summary>
    Private Const GTI_GridNoTieneItemsTextoKey As String = "GridNoTieneItemsTextoKey"


#Region " Constructores "
    ''' <summary>
    ''' The setup calls run in a fixed order. InicializarPantalla creates _grdLogs, which the
    ''' position, event and grid steps all use, and the grid is filled before the window height is
    ''' computed from its row count.
    ''' </summary>
    Public Sub New(ByVal changeLogArea As enDBChangeLogArea, ByVal iItemID As Integer, ByVal bMostrarDetalles As Boolean)

        'Esta llamada es exigida por el Diseñador de Windows Forms.
        InitializeComponent()

        ' Set before the setup calls, so InicializarValidacion already sees Consulta mode.
        ModoPantalla = IBackgroundSkinBase.enModoPantalla.Consulta

        'Añadir cualquier inicialización después de la llamada a InitializeComponent()
        _changeLogArea = changeLogArea
        _iItemID = iItemID
        _bMostrarDetalles = bMostrarDetalles

        'sets up this screen
        Me.InicializarPantalla()
        Me.InicializarControlesPresentacionVisual()
        Me.InicializarControlesPosicion()
        Me.InicializarEventosDePantalla()
        Me.InicializarControles()
        Me.InicializarCamposTitulos()
        Me.InicializarValidacion()

        ' Set last, so that the Resize events raised while setup changes Width and Height are
        ' ignored by _Resize until every control is placed.
        EsInitializado = True
    End Sub

#End Region

#Region " Inicializar "

    ''' <summary>
    ''' Fixes the window options, picks the header text for the area and creates the grid. It must
    ''' be the first setup step because every later step touches _grdLogs.
    ''' </summary>
    Private Sub InicializarPantalla()

        PermiteCambiarTamano = True
        PermiteCerrar = True

        'Set background picture
        PantallaBackgroundPaint = New BackgroundSkinPantellaStandard

        ' Several areas share a header text; for example, Cliente and ClienteMaster both use
        ' 24204. An area not listed here leaves Header unchanged.
        Select Case _changeLogArea
            Case enDBChangeLogArea.Apunte
                Header = TomarTexto(36203)
            Case enDBChangeLogArea.ClienteMaster
                Header = TomarTexto(24204)
            Case enDBChangeLogArea.EmpresaMaster
                Header = TomarTexto(32204)
            Case enDBChangeLogArea.EntidadBancoMaster
                Header = TomarTexto(34205)
            Case enDBChangeLogArea.EntidadCajaMaster
                Header = TomarTexto(34205)
            Case enDBChangeLogArea.ProveedorMaster
                Header = TomarTexto(62206)
            Case enDBChangeLogArea.Cliente
                Header = TomarTexto(24204)
            Case enDBChangeLogArea.Concepto
                Header = TomarTexto(26203)
            Case enDBChangeLogArea.DiaNoLaborableMaster
                Header = TomarTexto(30204)
            Case enDBChangeLogArea.Empresa
                Header = TomarTexto(32204)
            Case enDBChangeLogArea.Entidad
                Header = TomarTexto(34205)
            Case enDBChangeLogArea.Planificacion
                Header = TomarTexto(58204)
            Case enDBChangeLogArea.Proveedor
                Header = TomarTexto(62206)
            Case enDBChangeLogArea.Usuario
                Header = TomarTexto(75000)
        End Select

        'Set header image
        HeaderImage = My.Resources.LogsLista_48x48

        'Inicializo el grid
        _grdLogs = GridSkinPantalla.GridSkinNormal(Me.Controls, "grdChangeLogs", 2, True)

        'pantalla modificar
        If _bMostrarDetalles Then SetButtonOpcion1Visible(True, My.Resources.LogsDetalles_24x24, Nothing, TomarTexto(42201), Keys.F8)

    End Sub

    ''' <summary>
    ''' Applies the schema font and field height to the two read-only boxes. Their Height is then
    ''' used by InicializarControlesPosicion to place the grid below them.
    ''' </summary>
    Private Sub InicializarControlesPresentacionVisual()
        'declare and populate commnly used for parameters
        Dim campoFuente As Font = Nothing
        Dim campoHeigth As Integer = -1
        Dim fuenteCamposContenidoTextoTamano As Integer = -1
        Dim campoTamanoItem As Integer = -1

        'vars
        campoFuente = SchemaFuente.FuenteCamposContenido
        campoHeigth = SchemaFuente.CampoTamano
        fuenteCamposContenidoTextoTamano = SchemaFuente.CamposContenidoTextoTamano
        campoTamanoItem = SchemaFuente.CampoTamanoItem

        'campos fuente y size
        txtArea.Font = campoFuente
        txtNombre.Font = campoFuente

        'campos Heigth
        txtArea.Height = campoHeigth
        txtNombre.Height = campoHeigth

    End Sub

    ''' <summary>
    ''' Lays out the two boxes side by side under the header, with the grid below them. Widths are
    ''' relative to the current form width, and _Resize recomputes them with the same formulas.
    ''' </summary>
    Private Sub InicializarControlesPosicion()

        'Dim
        Dim cabeceraLineaTope As Integer = -1
        Dim pantallaBorde As Integer = -1
        Dim incrementoHorizontal As Integer = -1
        Dim incrementoVertical As Integer = -1
        Dim bottonHeigth As Integer = -1
        Dim pantallaControlesIncrVert As Integer = -1

        'Asigno valores para todos los controles
        cabeceraLineaTope = PantallaBackgroundPaint.CabeceraLineaTope() + SchemaFuente.PantallaBorde + SchemaFuente.CamposTitulosFuenteTamano
        pantallaBorde = SchemaFuente.PantallaBorde
        incrementoHorizontal = SchemaFuente.PantallaControlesIncrHorz
        incrementoVertical = SchemaFuente.CampoIncrementoVerticalConCabecera
        bottonHeigth = SchemaFuente.BotoneHeight
        pantallaControlesIncrVert = SchemaFuente.PantallaControlesIncrVert

        'text box area
        txtArea.Top = cabeceraLineaTope
        txtArea.Left = pantallaBorde * 2
        txtArea.Width = 175
        txtArea.Enabled = False

        'text box nombre
        txtNombre.Top = cabeceraLineaTope
        txtNombre.Left = txtArea.Left + txtArea.Width + incrementoHorizontal
        ' txtNombre fills the rest of the row and leaves a right margin equal to txtArea's left
        ' margin. For example, with form width 800, border 5 and increment 8: Left = 10 + 175 + 8
        ' = 193 and Width = 800 - (10 + 10 + 175 + 8) = 597, so its right edge sits at 790.
        txtNombre.Width = Me.Width - (pantallaBorde * 2 + txtArea.Left + txtArea.Width + incrementoHorizontal)
        txtNombre.Enabled = False

        'log changeLog
        _grdLogs.Top = txtArea.Top + txtArea.Height + pantallaControlesIncrVert
        ' The grid starts one vertical increment below the boxes. Its Height is set later by
        ' InicializarPantallaHeight.
        _grdLogs.Left = pantallaBorde * 2
        ' Leaves a margin of two borders on each side of the grid.
        _grdLogs.Width = Me.Width - (pantallaBorde * 4)
        _grdLogs.Enabled = True

    End Sub

    ''' <summary>
    ''' Apunte and Planificacion use title 42402 for the name box; every other area listed uses
    ''' 42403.
    ''' </summary>
    Private Sub InicializarCamposTitulos()

        PantallaBackgroundPaint.LlevarTextoTitulo(txtArea, TomarTexto(12005), False)

        Select Case _changeLogArea
            Case enDBChangeLogArea.Apunte, enDBChangeLogArea.Planificacion
                PantallaBackgroundPaint.LlevarTextoTitulo(txtNombre, TomarTexto(42402), False)
            Case enDBChangeLogArea.Empresa, enDBChangeLogArea.EmpresaMaster, enDBChangeLogArea.Entidad, enDBChangeLogArea.EntidadBancoMaster, enDBChangeLogArea.EntidadCajaMaster, enDBChangeLogArea.DiaNoLaborableMaster, _
                enDBChangeLogArea.ClienteMaster, enDBChangeLogArea.ProveedorMaster, enDBChangeLogArea.Cliente, enDBChangeLogArea.Concepto, enDBChangeLogArea.Usuario, enDBChangeLogArea.Proveedor
                PantallaBackgroundPaint.LlevarTextoTitulo(txtNombre, TomarTexto(42403), False)
        End Select

    End Sub

    ''' <summary>
    ''' Registers mandatory-field rules for the two boxes only when the screen is not in Consulta
    ''' mode, using the same text ids as InicializarCamposTitulos. The constructor sets Consulta
    ''' before this runs.
    ''' </summary>
    Private Sub InicializarValidacion()
        'valido solo datos de pantalla consulta
        If ModoPantalla <> IBackgroundSkinBase.enModoPantalla.Consulta Then
            'valido los campos
            MyBase.CampoValidacionAgregar _
                    (New QuameDor.CampoValidacionTextBox(Me, MyBase.errProveedor, QuameDor.CampoValidacionBase.enValidacionTipo.Obligatorio, _
                                                                txtArea, 12005, False, 249), True)

            Select Case _changeLogArea
                Case enDBChangeLogArea.Apunte, enDBChangeLogArea.Planificacion
                    MyBase.CampoValidacionAgregar _
                        (New QuameDor.CampoValidacionTextBox(Me, MyBase.errProveedor, QuameDor.CampoValidacionBase.enValidacionTipo.Obligatorio, _
                                                                    txtNombre, 42402, False, 249), True)
                Case enDBChangeLogArea.Empresa, enDBChangeLogArea.EmpresaMaster, enDBChangeLogArea.Entidad, enDBChangeLogArea.EntidadBancoMaster, enDBChangeLogArea.EntidadCajaMaster, enDBChangeLogArea.DiaNoLaborableMaster, _
                    enDBChangeLogArea.ClienteMaster, enDBChangeLogArea.ProveedorMaster, enDBChangeLogArea.Cliente, enDBChangeLogArea.Concepto, enDBChangeLogArea.Usuario, enDBChangeLogArea.Proveedor
                    MyBase.CampoValidacionAgregar _
                        (New QuameDor.CampoValidacionTextBox(Me, MyBase.errProveedor, QuameDor.CampoValidacionBase.enValidacionTipo.Obligatorio, _
                                                                    txtNombre, 42403, False, 249), True)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Must run after InicializarPantalla because it subscribes to events of _grdLogs.
    ''' </summary>
    Private Sub InicializarEventosDePantalla()
        'resize
        AddHandler Me.Resize, AddressOf Me._Resize

        'grid
        AddHandler _grdLogs.KeyDown, AddressOf _gridKeyDown
        AddHandler _grdLogs.DoubleClickRow, AddressOf _gridDoubleClickRow
    End Sub

    ''' <summary>
    ''' Fills the area and record-name boxes first, then builds and loads the grid.
    ''' </summary>
    Private Sub InicializarControles()
        Me.InicializarVarias()
        Me.InicializarGrid()
    End Sub

    ''' <summary>
    ''' Puts the translated area name into txtArea and the record's display name into txtNombre. The
    ''' name is fetched through the lookup that matches the area.
    ''' </summary>
    Private Sub InicializarVarias()

        'Dim
        Dim unChangeArea As ChangeLogAreaEntity = Nothing
        Dim item As Object = Nothing

        'Me traigo el nombre del Area en la que estoy para poder comparar con el valor del item
        unChangeArea = SoporteChangeLog.ObtenerChangeLogArea(_changeLogArea)
        ' ObtenerChangeLogArea must return an entity; a Nothing result throws
        ' NullReferenceException when IdidiomaChangeLogArea is read.
        TomarTexto(unChangeArea.IdidiomaChangeLogArea)
        txtArea.Text = TomarTexto(unChangeArea.IdidiomaChangeLogArea)

        'Me traigo el nombre del item
        Select Case _changeLogArea
            ' Each branch uses DirectCast to the entity type its lookup returns. If a lookup
            ' returns Nothing, reading the name property throws. An area not listed leaves
            ' txtNombre unchanged.
            Case enDBChangeLogArea.Apunte
                item = SoporteApunte.ObtenerApunte(_iItemID)
                txtNombre.Text = DirectCast(item, ApunteEntity).ConceptoApunte
            Case enDBChangeLogArea.ClienteMaster
                item = SoporteCamposDeUsuarios.ObtenerCampoDeUsuariosClienteMaster(_iItemID)
                txtNombre.Text = DirectCast(item, UsuarioCamposClienteMasterEntity).NombreUsuarioCamposClienteMaster
            Case enDBChangeLogArea.EmpresaMaster
                item = SoporteCamposDeUsuarios.ObtenerCampoDeUsuariosEmpresaMaster(_iItemID)
                txtNombre.Text = DirectCast(item, UsuarioCamposEmpresaMasterEntity).NombreUsuarioCamposEmpresaMaster
            Case enDBChangeLogArea.EntidadBancoMaster
                item = SoporteCamposDeUsuarios.ObtenerCampoDeUsuariosEntidadBancoMaster(_iItemID)
                txtNombre.Text = DirectCast(item, UsuarioCamposEntidadBancoMasterEntity).NombreUsuarioCamposEntidadBancoMaster
            Case enDBChangeLogArea.EntidadCajaMaster
                item = SoporteCamposDeUsuarios.ObtenerCampoDeUsuariosEntidadCajaMaster(_iItemID)
                txtNombre.Text = DirectCast(item, UsuarioCamposEntidadCajaMasterEntity).NombreUsuarioCamposEntidadCajaMaster
            Case enDBChangeLogArea.ProveedorMaster
                item = SoporteCamposDeUsuarios.ObtenerCampoDeUsuariosProveedorMaster(_iItemID)
                txtNombre.Text = DirectCast(item, UsuarioCamposProveedorMasterEntity).NombreUsuarioCamposProveedorMaster
            Case enDBChangeLogArea.Cliente
                item = SoporteClientes.ObtenerCliente(_iItemID)
                txtNombre.Text = DirectCast(item, ClienteEntity).NombreCliente
            Case enDBChangeLogArea.Concepto
                item = SoporteConceptos.ObtenerConcepto(_iItemID)
                txtNombre.Text = DirectCast(item, ConceptoEntity).NombreConcepto
            Case enDBChangeLogArea.DiaNoLaborableMaster
                item = SoporteDiaNoLaborable.ObtenerDiaNoLaborable(_iItemID)
                txtNombre.Text = DirectCast(item, DiaNoLaborableMasterEntity).NombreDiaNoLaborableMaster
            Case enDBChangeLogArea.Empresa
                item = SoporteEmpresas.ObtenerEmpresa(_iItemID)
                txtNombre.Text = DirectCast(item, EmpresaEntity).NombreEmpresa
            Case enDBChangeLogArea.Entidad
                item = SoporteEntidades.ObtenerEntidad(_iItemID)
                txtNombre.Text = DirectCast(item, EntidadEntity).NombreEntidad
            Case enDBChangeLogArea.Planificacion
                item = SoportePlanificaciones.ObtenerPlanificacion(_iItemID)
                txtNombre.Text = DirectCast(item, PlanEntity).ConceptoPlan
            Case enDBChangeLogArea.Proveedor
                item = SoporteProveedores.ObtenerProveedor(_iItemID)
                txtNombre.Text = DirectCast(item, ProveedorEntity).NombreProveedor
            Case enDBChangeLogArea.Usuario
                item = SoporteUsuarios.ObtenerUsuario(_iItemID)
                txtNombre.Text = DirectCast(item, UsuarioEntity).NombreUsuario
        End Select
    End Sub

    ''' <summary>
    ''' Columns must exist before data is loaded, and the loaded row count drives the window height,
    ''' so these three calls must stay in this order.
    ''' </summary>
    Private Sub InicializarGrid()
        _selectorColumna = New SelectorColumna(_grdLogs)

        InicializarGridColumnas()
        InicializarDataDelGrid()
        InicializarPantallaHeight()
    End Sub
    ''' <summary>
    ''' Defines the four string columns twice: once in the UltraDataSource, and once in band 0 with
    ''' captions, tooltips and widths. Each band column is also offered to the column selector.
    ''' </summary>
    Private Sub InicializarGridColumnas()

        Dim unGridBand As UltraGridBand = _grdLogs.DisplayLayout.Bands(0)
        Dim unDS As UltraDataSource = New UltraDataSource
        Dim unColumna As Infragistics.Win.UltraWinGrid.UltraGridColumn = Nothing

        'Le seteo un datasource para que no me auto-genere las columnas que no quiero
        _grdLogs.DataSource = unDS
        'con esto hago que estas columnas esten siempre al inicio del grid, por mas que la pantalla tenga mas cosas, basicamente esta generica dejo las columnas de area y nombre
        'como si fueran invisibles y generadas a parte
        CType(_grdLogs, ISupportInitialize).BeginInit()
        ' BeginInit and EndInit on both objects defer their initialization until all four columns
        ' exist on both sides.
        CType(unDS, ISupportInitialize).BeginInit()

        '//columna fecha
        unDS.Band.Columns.Add(COL_Fecha, GetType(String))
        unDS.Band.Columns.Add(COL_Usuario, GetType(String))
        unDS.Band.Columns.Add(COL_TipoAccion, GetType(String))
        unDS.Band.Columns.Add(COL_Accion, GetType(String))

        ' VisiblePosition values 0 to 3 fix the column order: date, user, action type, action.
        unColumna = New UltraGridColumn(COL_Fecha)
        unColumna.Header.VisiblePosition = 0
        unColumna.Header.Caption = TomarTexto(12016)
        unColumna.Header.ToolTipText = TomarTexto(43400)
        unColumna.Width = 40
        unColumna.MinWidth = 20
        unColumna.Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        unColumna.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        unColumna.SortIndicator = SortIndicator.None

        unGridBand.Columns.AddRange(New Object() {unColumna})
        _selectorColumna.AddGridColumnToSelector(unColumna.Key, TomarTexto(12016))

        ' The date text is shown as the scroll tip while the vertical scrollbar is dragged.
        _grdLogs.DisplayLayout.Bands(0).ScrollTipField = unColumna.Key

        '//ahora las columnas de los datos del valor
        unColumna = New UltraGridColumn(COL_Usuario)
        unColumna.Header.VisiblePosition = 1
        unColumna.Header.Caption = TomarTexto(42400)
        unColumna.Header.ToolTipText = TomarTexto(43402)
        unColumna.Width = 20
        unColumna.MinWidth = 20
        unColumna.Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        unColumna.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left

        unGridBand.Columns.AddRange(New Object() {unColumna})
        _selectorColumna.AddGridColumnToSelector(unColumna.Key, TomarTexto(42400))

        unColumna = New UltraGridColumn(COL_TipoAccion)
        unColumna.Header.VisiblePosition = 2
        unColumna.Header.Caption = TomarTexto(12017)
        unColumna.Header.ToolTipText = TomarTexto(43403)
        unColumna.Width = 20
        unColumna.MinWidth = 20
        unColumna.Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        unColumna.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left

        unGridBand.Columns.AddRange(New Object() {unColumna})
        _selectorColumna.AddGridColumnToSelector(unColumna.Key, TomarTexto(12017))

        unColumna = New UltraGridColumn(COL_Accion)
        unColumna.Header.VisiblePosition = 3
        unColumna.Header.Caption = TomarTexto(42401)
        unColumna.Header.ToolTipText = TomarTexto(43404)
        unColumna.Width = 100
        unColumna.MinWidth = 20
        unColumna.Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        unColumna.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left

        unGridBand.Columns.AddRange(New Object() {unColumna})
        _selectorColumna.AddGridColumnToSelector(unColumna.Key, TomarTexto(42401))

        CType(unDS, ISupportInitialize).EndInit()
        CType(_grdLogs, ISupportInitialize).EndInit()

    End Sub
    ''' <summary>
    ''' Reloads the grid from the current item's change log. Existing rows are cleared first, so a
    ''' repeated call does not duplicate them.
    ''' </summary>
    Private Sub InicializarDataDelGrid()

        Dim valores() As Object = {Nothing, Nothing, Nothing, Nothing}
        Dim changelogs As ChangeLogCollection = Nothing
        Dim cambioLog As ChangeLogEntity = Nothing
        Dim campos As SimpleItemCheckList = Nothing

        ' BeginUpdate and EndUpdate suspend grid painting while rows are added one at a time.
        _grdLogs.BeginUpdate()

        CType(_grdLogs.DataSource, UltraDataSource).Rows.Clear()

        ' The date column holds formatted text, so sorting is given to SortParaFechaTag. The raw
        ' date is stored in each date cell's Tag below.
        _grdLogs.DisplayLayout.Bands(0).Columns.Item(COL_Fecha).SortComparer = New RalvoNia.SortParaFechaTag

        changelogs = SoporteChangeLog.ObtenerChangeLogsParaItem(_changeLogArea, _iItemID)
        ' Each log entity becomes one row: formatted date and time, the user's initials, the
        ' translated action type and the translated detail text, in column order.
        For Each cambioLog In changelogs
            valores(0) = CalendarioInfo.ObtenerFechaCortoYTiempo(cambioLog.FechaCambioChangeLog)
            ' The user and the action type come from related entities fetched through the
            ' GetSingle accessors for each row.
            valores(1) = cambioLog.GetSingleUsuario.InicialesUsuario
            valores(2) = TomarTexto(cambioLog.GetSingleChangeLogAccionTipo.IdidiomaChangeLogAccionTipo)
            valores(3) = TomarTextoParaChangeLog(CType(cambioLog.DetalleChangeLog, String))

            CType(_grdLogs.DataSource, UltraDataSource).Rows.Add(valores)

            ' The last grid row is the one just added. Its Tag keeps the entity for
            ' ManejarVisualizarLogsDetalles, and the date cell's Tag keeps the unformatted date.
            _grdLogs.Rows(_grdLogs.Rows.Count - 1).Tag = cambioLog
            _grdLogs.Rows(_grdLogs.Rows.Count - 1).Cells(COL_Fecha).Tag = cambioLog.FechaCambioChangeLog

        Next

        _grdLogs.EndUpdate()

        ' Activating the first row lets Enter or the details button work without a click first.
        ' The flag records whether any log exists.
        If _grdLogs.Rows.Count > 0 Then
            _grdLogs.ActiveRow = Me._grdLogs.Rows(0)
            _bGridTieneItems = True
        Else
            _bGridTieneItems = False
        End If

        GridSkinBase.LlevarGridAltura(_grdLogs)
        Invalidate()
    End Sub
    ''' <summary>
    ''' Sizes the grid and the form to show every row, unless the form would be taller than 600. In
    ''' that case rows are dropped from the visible height one at a time until it fits, and the grid
    ''' scrolls the rest.
    ''' </summary>
    Private Sub InicializarPantallaHeight()

        'Local Vars
        Dim pantallaBorde As Integer = -1
        Dim botonHeigth As Integer = -1
        Dim gridAlturaCabecera As Integer = -1
        Dim gridAlturaCampo As Integer = -1
        Dim rowCount As Integer = -1
        Dim alturaForm As Integer = -1
        Dim alturaGrilla As Integer = -1
        Dim fuenteNoHayItemsSize As Font = Nothing

        'Seteo parametros
        pantallaBorde = SchemaFuente.PantallaBorde
        botonHeigth = SchemaFuente.BotoneHeight
        gridAlturaCabecera = SchemaFuente.GridAlturaCabecera
        gridAlturaCampo = SchemaFuente.GridAlturaCampo

        'Seteo el tamaño de la pantalla para que se visualice ok el grid.
        If _grdLogs.Rows.Count > 0 Then
            'Inicializo el grid altura
            rowCount = _grdLogs.Rows.Count
            ' For example, with grid Top 100, header 20, row 18, button 30, border 5 and 25 rows:
            ' 2 + 100 + 20 + 450 + 30 + 15 = 617, which is over 600. The loop drops to 24 rows,
            ' giving 599, and the grid becomes 20 + 432 = 452 high.
            alturaForm = 2 + _grdLogs.Top + gridAlturaCabecera + (gridAlturaCampo * rowCount) + botonHeigth + (pantallaBorde * 3)
            'me fijo si el form es mas grande que 600, me pasa para abajo (para que no toque a otros controles)
            While alturaForm > 600
                rowCount = rowCount - 1
                alturaForm = 2 + _grdLogs.Top + gridAlturaCabecera + (gridAlturaCampo * rowCount) + botonHeigth + (pantallaBorde * 3)
            End While
            _grdLogs.Height = gridAlturaCabecera + (gridAlturaCampo * rowCount)
        Else
            _grdLogs.Height = gridAlturaCabecera + gridAlturaCampo
        End If
        ' Height of a form that shows exactly one grid row. It becomes the minimum height, so the
        ' user cannot shrink the grid below one row.
        alturaGrilla = 2 + _grdLogs.Top + gridAlturaCabecera + gridAlturaCampo + botonHeigth + (pantallaBorde * 3)

        Me.Height = alturaForm
        ' Setting Height and Width raises Resize, which _Resize ignores until EsInitializado is
        ' set.
        Me.Width = 800
        Me.MinimumSize = New System.Drawing.Size(550, alturaGrilla)

        'Si no hay items, lo aviso
        If _bGridTieneItems = False Then
            'Escribo texto si el grid no tiene items
            fuenteNoHayItemsSize = New Font(ColorYFuenteSchemaAntes.FuenteNombre, 11.25F, FontStyle.Italic Or FontStyle.Bold, GraphicsUnit.Point)
            ' The message is placed in the first row slot just under the grid header and spans the
            ' full form width. Its key lets _Resize move it later.
            PantallaBackgroundPaint.LlevarTextoLibre(GTI_GridNoTieneItemsTextoKey, TomarTexto(16009), _
                                                    New RectangleF(0, _grdLogs.Top + gridAlturaCabecera, Me.Width, gridAlturaCampo), _
                                                    StringAlignment.Center, fuenteNoHayItemsSize, Brushes.Black)
        End If

    End Sub


#End Region

#Region " Eventos de Pantalla "
    ''' <summary>
    ''' Keeps the boxes and the grid stretched to the form. It uses the same width formulas as
    ''' InicializarControlesPosicion, and the grid takes all the height down to the button row and
    ''' bottom borders.
    ''' </summary>
    Private Sub _Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        'resize del dibuje de fondo del control

        Dim pantallaBorde As Integer = -1
        Dim pantallaControlesIncrHorz As Integer = -1
        Dim botonHeigth As Integer = -1

        If EsInitializado Then
            'Posiciono los controles: Ancho de la Pantalla - alto del grid
            'inicializo las variables
            pantallaBorde = SchemaFuente.PantallaBorde
            pantallaControlesIncrHorz = SchemaFuente.PantallaControlesIncrHorz
            botonHeigth = SchemaFuente.BotoneHeight

            Me.txtNombre.Width = Me.Width - (pantallaBorde * 2 + txtArea.Left + txtArea.Width + pantallaControlesIncrHorz)
            Me._grdLogs.Width = Me.Width - pantallaBorde * 4
            ' For example, with form height 599, grid Top 100, button 30 and border 5, the grid
            ' height is 599 - (100 + 30 + 15) = 454.
            Me._grdLogs.Height = Me.Height - (_grdLogs.Top + botonHeigth + (pantallaBorde * 3))

            'Escribo texto si el grid no tiene items
            If _bGridTieneItems = False Then
                ' Moves the empty-grid text to the first row slot. The slot is measured from the
                ' grid's actual header height and row settings rather than the schema values.
                PantallaBackgroundPaint.LlevarTexto(GTI_GridNoTieneItemsTextoKey, _
                                                    New RectangleF(0, _grdLogs.Top + _grdLogs.DisplayLayout.Bands(0).Columns(0).Header.Height, Me.Width, _grdLogs.DisplayLayout.Bands(0).Override.MinRowHeight + _grdLogs.DisplayLayout.Bands(0).Override.RowSpacingBefore))
            End If
        End If

    End Sub

    Private Sub _gridKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        ' Only unmodified keys are handled here; combinations with Shift, Ctrl or Alt are left
        ' alone.
        If e.Modifiers = Keys.None Then
            Select Case e.KeyCode
                Case Keys.Enter
                    ' Enter opens the details only when the form was created with details allowed.
                    If _bMostrarDetalles Then Me.ManejarVisualizarLogsDetalles()
                Case Keys.F1, Keys.F2, Keys.F3, Keys.F4, Keys.F5, Keys.F6, _
                        Keys.F7, Keys.F8, Keys.F9, Keys.F10, Keys.F11, Keys.F12
                    ' Function keys and Escape are passed to the base form's handlers even while
                    ' the grid has focus.
                    Me._OnFunctionKeyDown(e.KeyCode)

                Case Keys.Escape
                    Me._OnEscape()
            End Select
        End If

    End Sub
    Private Sub _gridDoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs)
        If _bMostrarDetalles Then Me.ManejarVisualizarLogsDetalles()
    End Sub

    ''' <summary>
    ''' Option 1 is the details button, which InicializarPantalla makes visible only when
    ''' _bMostrarDetalles is True.
    ''' </summary>
    Protected Overrides Sub OpcionSelected(ByVal iNroDeOpcion As Integer)

        Select Case iNroDeOpcion
            Case 1 'Detalles
                Me.ManejarVisualizarLogsDetalles()
        End Select

    End Sub
    ''' <summary>
    ''' Opens the details dialog for the active row's entity. With no active row, as in an empty
    ''' grid, it does nothing.
    ''' </summary>
    Private Sub ManejarVisualizarLogsDetalles()

        Dim frm As frmLogDetalles = Nothing
        Dim RowActivo As UltraGridRow = Nothing

        'veo cual es el item seleccionado
        RowActivo = _grdLogs.ActiveRow
        If (RowActivo Is Nothing) Then Exit Sub

        ' Every loaded row had its Tag set to a ChangeLogEntity, so DirectCast succeeds for any
        ' row from InicializarDataDelGrid.
        frm = New frmLogDetalles(DirectCast(RowActivo.Tag, ChangeLogEntity), False)
        frm.ShowDialog(Me)
        ' Disposed once ShowDialog returns, because a form shown modally is not disposed when it
        ' closes.
        frm.Dispose()
    End Sub

#End Region

#Region " Validar, Aceptar "

    ''' <summary>
    ''' The screen edits nothing, so validation always returns True.
    ''' </summary>
    Protected Overrides Function Validar() As Boolean
        Dim bAllOK As Boolean = True

        bAllOK = True

        'retorno el resultado de la validacion
        Return bAllOK
    End Function
    ''' <summary>
    ''' Accepting always returns True and saves nothing.
    ''' </summary>
    Protected Overrides Function Aceptar() As Boolean
        Dim bAllOK As Boolean = True

        bAllOK = True

        'retorno el resultado de la validacion
        Return bAllOK
    End Function
#End Region

End Class
