' Shows the results of an apunte search in a grid so the user can pick one entry. The constructor
' stores the criteria dictionary and then builds the window in a fixed order: it creates the grid,
' places it, hooks events, defines the columns, loads the rows, sizes the window and sets the
' texts. Each grid row keeps its ApunteEntity in its Tag. Each icon and amount cell keeps a
' numeric value in its Tag, which the sort comparers and tooltip logic read. Pressing Enter or F2,
' double-clicking a row or pressing option button 1 copies the active row's entity into
' ApunteSeleccionado and closes the window.
Imports System.Windows.Forms
Imports MitaVo.SoporteDeIdiomas
Imports DorraVik.ColorYFuenteSchema
Imports DorraVik
Imports RalvoNia.SoporteValidacion
Imports AlroVio.SistemaPreferencias
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.Appearance
Imports AlroVio
Imports CysaTo
Imports CysaTo.EntityClasses
Imports CysaTo.CollectionClasses
Imports GTAccesoCapaDatos.EntityFields2
Imports GTAccesoCapaDatosSoporte
Imports RalvoNia
Imports GTAyudaDeIconos.IconoParaGrid
Imports MimeNix
Imports SD.LLBLGen.Pro.ORMSupportClasses.CollectionBase

''' -----------------------------------------------------------------------------
''' Project	 : GestionTesoreria
''' Function : frmApunteBuscarVisualizar
''' -----------------------------------------------------------------------------
''' <summary>
''' frmApunteBuscarVisualizar is used for buscar los facturas, 
''' GestorAbiertos y visualizars.
''' </summary>
''' <remarks>
''' </remarks>
''' -----------------------------------------------------------------------------
Public Class frmApunteBuscarVisualizar
    Inherits frmBase


#Region " GridTesoreriaDiaria "
    ''' <summary>
    ''' Created by GridSkinNormal in InicializarPantalla, so every later initialisation step depends
    ''' on that step running first; its handlers are attached with AddHandler in
    ''' InicializarEventosDePantalla.
    ''' </summary>
    Private WithEvents _grdTesoreriaDiaria As UltraGrid = Nothing
    ''' <summary>
    ''' Built in InicializarGrid before the columns exist, because InicializarGridColumnas registers
    ''' every column key with it and LlevarTexto later gives each of those keys its caption.
    ''' </summary>
    Private _selectorColumnaTesoreriaDiaria As SelectorColumna = Nothing
#End Region

#Region " Campos "
    ''' <summary>
    ''' Column keys. The same string names the UltraDataSource column and the UltraGridColumn, which
    ''' is how the two are matched; cells are also looked up by these keys in LlevarTexto and in the
    ''' row activation handler.
    ''' </summary>
    Private Const COLTD_Notificacion As String = "colTDNotificacion"
    Private Const COLTD_Fecha As String = "colTD_Fecha"
    Private Const COLTD_TipoApunte As String = "colTDTipoApunte"
    Private Const COLTD_Concepto As String = "colTDConcepto"
    Private Const COLTD_ClienteProveedor As String = "coltdClienteProveedor"
    Private Const COLTD_Estatus As String = "colTDEstatus"
    Private Const COLTD_Saldo As String = "colTDSaldo"
    Private Const COLTD_Entidad As String = "colTDEntidad"
    Private Const COLTD_NroFactura As String = "colTDNroFactura"
    Private Const COLTD_Notas As String = "colTDNotas"

    ''' <summary>
    ''' Key of the free text that shows the record count. InicializarControlesPosicion registers it
    ''' with empty text, and InicializarDataDelGrid fills it once the search has run.
    ''' </summary>
    Private Const TEXTO_NroRegistros As String = "NroRegistros"
#End Region

#Region " Campos "
    ''' <summary>
    ''' Search criteria taken from the constructor and passed unchanged to
    ''' SoporteApunte.ObtenerApuntesBusqueda when the grid is filled.
    ''' </summary>
    Private _dicCriterioBusqueda As Dictionary(Of enDBCriterioBusquedaApunte, Object) = Nothing
    ''' <summary>
    ''' Set only by ManejarApunteSeleccionado, just before the window closes. If the user leaves the
    ''' window any other way, it stays Nothing.
    ''' </summary>
    Private _apunteSeleccionado As ApunteEntity = Nothing
    Private _dtActualSelecionadaDia As Date = Nothing
    ''' <summary>
    ''' Row that last received the active colours, so that the next activation can restore its
    ''' normal colours.
    ''' </summary>
    Private _rowUltimoActivo As UltraGridRow = Nothing
    ''' <summary>
    ''' Set from the row count in InicializarPantallaHeight. It decides whether the empty-grid
    ''' message is drawn there and moved again on each resize.
    ''' </summary>
    Private _bGridTieneItems As Boolean = False

#Region " Textos "
    ''' <summary>
    ''' Key of the free text drawn over the grid when the search returns no apuntes.
    ''' </summary>
    Private Const GTI_GridNoTieneItemsTextoKey As String = "GridNoTieneItemsTextoKey"
#End Region

#End Region

#Region " Constructores "
#Region " Constuctores + Initialize "
    ''' <summary>
    ''' Inicia una nueva instancia de la clase <see cref = "frmApunteBuscarVisualizar" />.
    ''' y ademas_dicCriterioBusqueda pasa a inicializar todos 
    ''' sus valores, ya que en este constructor solo se determina 
    ''' que la pantalla solo sera de VISUALIZACION.
    ''' </summary>
    ''' <param name="dicCriterioBusqueda">Respositorio de datos para realizar la busqueda.</param>
    ''' <remarks>
    ''' </remarks>
    Public Sub New(ByVal dicCriterioBusqueda As Dictionary(Of enDBCriterioBusquedaApunte, Object)) 'Apunte 
        ' The order of the steps below matters. InicializarPantalla creates the grid that the
        ' later steps use. The criteria must be stored before InicializarControles, because that
        ' step loads the data. EsInitializado is set last, so _Resize ignores the size changes
        ' made during setup, such as the Height and Width that InicializarPantallaHeight assigns.
        MyBase.New()

        ''' Inicializa los componentes de la pantalla
        InitializeComponent()

        ''' Establece el modo de la pantalla
        Me.ModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla.SoloVisualizacion

        ''' Recoge los parametros de la instanciacion de la clase            
        _dicCriterioBusqueda = dicCriterioBusqueda

        '' Inicializa la pantalla
        InicializarPantalla()

        '' Inicializa la posicion de los controles de la pantalla
        InicializarControlesPosicion()

        '' Inicializa los Eventos de la pantalla
        InicializarEventosDePantalla()

        '' Inicializa los controles 
        InicializarControles()

        '' Inicializar los campos de la pantalla
        InicializarCamposTitulos()

        '' Inicializa la validacion
        InicializarValidacion()

        '' Indicar que la pantalla ha finalizado la inicializacion
        EsInitializado = True

    End Sub

#Region " Inicializar "

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Esta funcion inicializa los valores de la pantalla, en concreto
    ''' determinar el TITULO y su IMAGEN.
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub InicializarPantalla()

        '' Permite cambiar el tamano de la pantalla
        Me.PermiteCambiarTamano = True

        '' Permite cerrar la pantalla
        Me.PermiteCerrar = True

        '' Establece el titulo de la pantalla y su icono
        PantallaBackgroundPaint = New DorraVik.BackgroundSkinPantellaStandard
        ' Establece la imagen del titulo
        Header = TomarTexto(36209)
        ' Also builds the grid, which the position, event and column steps all need. It also shows
        ' option button 1 with F2 as its key, matching the F2 handling in _gridKeyDown.
        HeaderImage = My.Resources.ApunteVisualizar_48x48

        ''' GRID
        _grdTesoreriaDiaria = GridSkinPantalla.GridSkinNormal(Me.Controls, "grdTesoreriaDiaria", 0, True)
        ' Clears the band's active-row fore colour so the text colour of the active row comes from
        ' the per-cell appearances that _gridBeforeRowActivate sets.
        _grdTesoreriaDiaria.DisplayLayout.Bands(0).Override.ActiveRowAppearance.ForeColor = Nothing

        ''' Boton Opcion 1 visible
        Me.SetButtonOpcion1Visible(True, My.Resources.VistaTesoreriaDiaria_24x24, My.Resources.VistaTesoreriaDiariaDes_24x24, _
                                   TomarTexto(37009), Keys.F2)

    End Sub

    ''' <summary>
    ''' Sets only the grid's top, left and width. Its height is set later by
    ''' InicializarPantallaHeight, once the number of rows is known.
    ''' </summary>
    Private Sub InicializarControlesPosicion()

        '' Variables necesarias para las posiciones
        Dim iPosY As Integer = -1
        ' Although the names suggest otherwise, only iPosY and iOffsetY take part in placing the
        ' grid below.
        Dim iPosX As Integer = -1
        Dim iOffsetY As Integer = -1
        Dim iIncHorz As Integer = -1
        Dim iIncVertcal As Integer = -1
        Dim iAlturaBotones As Integer = -1

        '' Inicializar las variables necesarias
        iPosY = -1
        iOffsetY = -1
        iIncHorz = -1
        iAlturaBotones = -1
        iIncVertcal = 175

        '''''''''''''''''''''''''''''''''''''''
        ''' GRID Tesoreria Diaria
        '' Obtiene la posicion en PANTALLA
        iPosY = PantallaBackgroundPaint.CabeceraLineaTope + SchemaFuente.PantallaBorde + SchemaFuente.CamposTitulosFuenteTamano
        '' Obtiene la posicion en X
        iOffsetY = SchemaFuente.PantallaBorde
        '' Obtiene el incremento horizontal
        iIncHorz = SchemaFuente.PantallaControlesIncrHorz
        '' Obtiene el incremento vertical
        iIncVertcal = SchemaFuente.CampoIncrementoVerticalConCabecera
        '' Altura de los botones   
        iAlturaBotones = SchemaFuente.BotoneHeight

        '' Establece la posicion y tamano
        _grdTesoreriaDiaria.Top = iPosY                 ' Establecer la posicion en Pantalla
        ' The left margin is two borders and the width leaves four borders in total. For example,
        ' with a border of 10 and a form width of 800, Left is 20 and Width is 760, so the right
        ' margin is also 20.
        _grdTesoreriaDiaria.Left = iOffsetY * 2         ' Establecer la posicion X
        _grdTesoreriaDiaria.Width = Me.Width - iOffsetY * 4
        ' The record count text goes in the strip between the header line and the grid top, at the
        ' grid's left margin. It starts empty and InicializarDataDelGrid fills it.
        _grdTesoreriaDiaria.Enabled = True              ' Inicialmente esta HABILITADO

        ' Lleva el texto libre
        Me.PantallaBackgroundPaint.LlevarTextoLibre(TEXTO_NroRegistros, String.Empty, New Rectangle(iOffsetY * 2, Me.PantallaBackgroundPaint.CabeceraLineaTope, 0, (SchemaFuente.PantallaBorde + SchemaFuente.CamposTitulosFuenteTamano)), New System.Drawing.Font(SchemaFuente.FuenteNombre, SchemaFuente.GridFuenteTamanoCampo, FontStyle.Italic), Brushes.Black)

    End Sub

    ''' <summary>
    ''' Has no body; the constructor still calls it in its place in the setup order.
    ''' </summary>
    Private Sub InicializarCamposTitulos()

    End Sub

    Private Sub InicializarValidacion()

        ' The constructor sets SoloVisualizacion just before calling this, so the branch is not
        ' entered on this path.
        If Me.ModoPantalla() <> DorraVik.IBackgroundSkinBase.enModoPantalla.SoloVisualizacion Then
        End If

    End Sub

    ''' <summary>
    ''' _Resize checks EsInitializado, so attaching it here before the grid has data does not cause
    ''' early layout work.
    ''' </summary>
    Private Sub InicializarEventosDePantalla()

        '' Evento para redimensionar la pantalla(Resize) 
        AddHandler Me.Resize, AddressOf _Resize

        '' _grdTesoreriaDiaria
        AddHandler _grdTesoreriaDiaria.BeforeRowActivate, AddressOf _gridBeforeRowActivate
        ' Enter, F2 and Escape are handled here; the first two select the active apunte, the same
        ' as a double click.
        AddHandler _grdTesoreriaDiaria.KeyDown, AddressOf _gridKeyDown
        ' A double click on a row goes through the same ManejarApunteSeleccionado path as the
        ' keyboard and option button 1.
        AddHandler _grdTesoreriaDiaria.DoubleClickRow, AddressOf _gridDoubleClickRow

    End Sub

    ''' <summary>
    ''' Runs the general setup before the grid setup.
    ''' </summary>
    Private Sub InicializarControles()

        '' Varias
        Call InicializarVarias()

        '' Inicializa el control del GRID
        Call InicializarGrid()

    End Sub

    Private Sub InicializarVarias()

    End Sub

    ''' <summary>
    ''' The selector must exist before the columns register with it. The columns must exist before
    ''' rows are added by position. The height needs the final row count, and LlevarTexto runs last
    ''' because the row tooltips read the cell Tags set while loading.
    ''' </summary>
    Private Sub InicializarGrid()

        '' Selector de columnas
        _selectorColumnaTesoreriaDiaria = New SelectorColumna(_grdTesoreriaDiaria)

        ' Inicializar la tabla
        InicializarGridColumnas()

        ' Inicializar los datos del GRID
        InicializarDataDelGrid()

        ' Inicializar la altura de la pantalla
        InicializarPantallaHeight()

        ' Inicializar el texto de los titulos del GRID
        LlevarTexto()

    End Sub

    ''' <summary>
    ''' Creates an UltraDataSource holding the cell values and binds the grid to it. It then adds
    ''' UltraGridColumn objects under the same keys to set each column's appearance, width,
    ''' visibility and position in the display.
    ''' </summary>
    Private Sub InicializarGridColumnas()

        Dim bndTesoreriaDiaria As UltraGridBand = _grdTesoreriaDiaria.DisplayLayout.Bands(0)
        Dim dsTesoreriaDiaria As UltraWinDataSource.UltraDataSource = New Infragistics.Win.UltraWinDataSource.UltraDataSource()


        ' The grid is bound before BeginInit, so the columns added to the data source below appear
        ' in band 0 when EndInit runs.
        _grdTesoreriaDiaria.DataSource() = dsTesoreriaDiaria

        ' The grid and the data source both stay in initialising mode until all columns are
        ' defined; they are ended in reverse order at the bottom.
        _grdTesoreriaDiaria.BeginInit()
        dsTesoreriaDiaria.BeginInit()


        ''' Columnas
        dsTesoreriaDiaria.Band.Columns.Add(COLTD_TipoApunte, GetType(System.Drawing.Bitmap))       ' Columna Tipo de Apunte
        dsTesoreriaDiaria.Band.Columns.Add(COLTD_Entidad, GetType(System.Drawing.Bitmap))   ' Columna Entidad
        dsTesoreriaDiaria.Band.Columns.Add(COLTD_Estatus, GetType(System.Drawing.Bitmap))               ' Columna Estado
        dsTesoreriaDiaria.Band.Columns.Add(COLTD_Fecha, GetType(String))          ' Columna Fecha
        dsTesoreriaDiaria.Band.Columns.Add(COLTD_Concepto, GetType(String))            ' Columna Concepto
        dsTesoreriaDiaria.Band.Columns.Add(COLTD_ClienteProveedor, GetType(String))   ' Columna Cliente o Proveedor
        dsTesoreriaDiaria.Band.Columns.Add(COLTD_Saldo, GetType(String))               ' Columna Saldo
        dsTesoreriaDiaria.Band.Columns.Add(COLTD_NroFactura, GetType(String))     ' Columna Nro. Factura
        dsTesoreriaDiaria.Band.Columns.Add(COLTD_Notificacion, GetType(System.Drawing.Bitmap))       ' Columna Notificacion
        dsTesoreriaDiaria.Band.Columns.Add(COLTD_Notas, GetType(String))                 ' Columna Notas

#Region " Columnas GRID "
        ' Reused for each column. Every block sets a header VisiblePosition that matches the
        ' column's data index, so the starting display order equals the data order.
        Dim columnaNueva As UltraGridColumn = Nothing

        ''' COLTD_TipoApunte
        columnaNueva = New UltraGridColumn(COLTD_TipoApunte)
        ' Tratamiento de imagenes
        columnaNueva.CellAppearance.ImageHAlign = HAlign.Center
        columnaNueva.Header.Appearance.ImageHAlign = HAlign.Center
        'Establece la propiedad de Tipo icono GRID Column
        columnaNueva.Header.Appearance.Image = ObtenerIconoParaApunteTipoCabacera(SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)
        columnaNueva.Header.Appearance.ImageAlpha = Alpha.Opaque
        columnaNueva.CellAppearance.ImageAlpha = Alpha.Opaque
        ' Tratamiento se posicion, tamano y sort 
        columnaNueva.Header.VisiblePosition = 0
        ' Icon columns are locked at a fixed width: Width, MinWidth and MaxWidth are all the grid
        ' header height, so the column is as wide as the header is tall.
        columnaNueva.LockedWidth = True
        columnaNueva.Width = SchemaFuente.GridAlturaCabecera
        columnaNueva.MinWidth = SchemaFuente.GridAlturaCabecera
        columnaNueva.MaxWidth = SchemaFuente.GridAlturaCabecera
        ' No sort arrow at the start; the comparers assigned in InicializarDataDelGrid decide how
        ' these columns sort once the user sorts them.
        columnaNueva.SortIndicator = SortIndicator.None
        bndTesoreriaDiaria.Columns.AddRange(New Object() {columnaNueva})
        ' Registered with empty text; LlevarTexto gives each key its translated selector label
        ' afterwards.
        Me._selectorColumnaTesoreriaDiaria.AddGridColumnToSelector(columnaNueva.Key, String.Empty)

        ''' COLTD_Entidad
        columnaNueva = New UltraGridColumn(COLTD_Entidad)
        ' Tratamiento de imagenes
        columnaNueva.CellAppearance.ImageHAlign = HAlign.Center
        columnaNueva.Header.Appearance.ImageHAlign = HAlign.Center
        'Establece la propiedad de Tipo icono GRID Column
        columnaNueva.Header.Appearance.Image = ObtenerIconoParaEntidadCabacera(SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)
        columnaNueva.Header.Appearance.ImageAlpha = Alpha.Opaque
        columnaNueva.CellAppearance.ImageAlpha = Alpha.Opaque
        ' Tratamiento se posicion, tamano y sort 
        columnaNueva.Header.VisiblePosition = 1
        columnaNueva.LockedWidth = True
        columnaNueva.Width = SchemaFuente.GridAlturaCabecera
        columnaNueva.MinWidth = SchemaFuente.GridAlturaCabecera
        columnaNueva.MaxWidth = SchemaFuente.GridAlturaCabecera
        columnaNueva.SortIndicator = SortIndicator.None
        bndTesoreriaDiaria.Columns.AddRange(New Object() {columnaNueva})
        Me._selectorColumnaTesoreriaDiaria.AddGridColumnToSelector(columnaNueva.Key, String.Empty)

        ''' COLTD_Estatus
        columnaNueva = New UltraGridColumn(COLTD_Estatus)
        ' Tratamiento de imagenes
        columnaNueva.CellAppearance.ImageHAlign = HAlign.Center
        columnaNueva.Header.Appearance.ImageHAlign = HAlign.Center
        'Establece la propiedad de Tipo icono GRID Column
        columnaNueva.Header.Appearance.Image = ObtenerIconoParaApunteEstatusCabacera(SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)
        columnaNueva.Header.Appearance.ImageAlpha = Alpha.Opaque
        columnaNueva.CellAppearance.ImageAlpha = Alpha.Opaque
        ' Tratamiento se posicion, tamano y sort 
        columnaNueva.Header.VisiblePosition = 2
        columnaNueva.LockedWidth = True
        columnaNueva.Width = SchemaFuente.GridAlturaCabecera
        columnaNueva.MinWidth = SchemaFuente.GridAlturaCabecera
        columnaNueva.MaxWidth = SchemaFuente.GridAlturaCabecera
        columnaNueva.SortIndicator = SortIndicator.None
        bndTesoreriaDiaria.Columns.AddRange(New Object() {columnaNueva})
        Me._selectorColumnaTesoreriaDiaria.AddGridColumnToSelector(columnaNueva.Key, String.Empty)

        ''' Campo Fecha
        columnaNueva = New UltraGridColumn(COLTD_Fecha)
        ' Tratamos el  texto 
        columnaNueva.Header.VisiblePosition = 3
        columnaNueva.Header.Appearance.TextHAlign = HAlign.Left
        columnaNueva.CellAppearance.TextHAlign = HAlign.Left
        ' Text columns start at a fixed width but can be resized down to 20 pixels, unlike the
        ' locked icon columns.
        columnaNueva.Width = 170
        columnaNueva.MinWidth = 20
        columnaNueva.SortIndicator = SortIndicator.None
        bndTesoreriaDiaria.Columns.AddRange(New Object() {columnaNueva})
        Me._selectorColumnaTesoreriaDiaria.AddGridColumnToSelector(columnaNueva.Key, String.Empty)

        ' Establecer la propiedad ScrollTipField del grid
        _grdTesoreriaDiaria.DisplayLayout.Bands(0).ScrollTipField = columnaNueva.Key

        ''' Campo Concepto
        columnaNueva = New UltraGridColumn(COLTD_Concepto)
        ' Tratamos el  texto 
        columnaNueva.Header.VisiblePosition = 4
        columnaNueva.Header.Appearance.TextHAlign = HAlign.Left
        columnaNueva.CellAppearance.TextHAlign = HAlign.Left
        columnaNueva.Width = 170
        columnaNueva.MinWidth = 20
        columnaNueva.SortIndicator = SortIndicator.None
        bndTesoreriaDiaria.Columns.AddRange(New Object() {columnaNueva})
        Me._selectorColumnaTesoreriaDiaria.AddGridColumnToSelector(columnaNueva.Key, String.Empty)

        ''' COLTD_ClienteProveedor
        columnaNueva = New UltraGridColumn(COLTD_ClienteProveedor)
        ' Tratamos el  texto 
        columnaNueva.Header.VisiblePosition = 5
        columnaNueva.Header.Appearance.TextHAlign = HAlign.Left
        columnaNueva.CellAppearance.TextHAlign = HAlign.Left
        ' Starts hidden; the key is still registered with the column selector like the others.
        columnaNueva.Hidden = True
        columnaNueva.Width = 190
        columnaNueva.MinWidth = 20
        columnaNueva.SortIndicator = SortIndicator.None
        bndTesoreriaDiaria.Columns.AddRange(New Object() {columnaNueva})
        Me._selectorColumnaTesoreriaDiaria.AddGridColumnToSelector(columnaNueva.Key, String.Empty)

        ''' Campo Saldo
        columnaNueva = New UltraGridColumn(COLTD_Saldo)
        ' Tratamos el  texto 
        columnaNueva.Header.VisiblePosition = 6
        ' The saldo header and cells are right-aligned for the formatted money strings.
        columnaNueva.Header.Appearance.TextHAlign = HAlign.Right
        columnaNueva.CellAppearance.TextHAlign = HAlign.Right
        columnaNueva.Width = 100
        columnaNueva.MinWidth = 20
        columnaNueva.SortIndicator = SortIndicator.None
        bndTesoreriaDiaria.Columns.AddRange(New Object() {columnaNueva})
        Me._selectorColumnaTesoreriaDiaria.AddGridColumnToSelector(columnaNueva.Key, String.Empty)

        ''' COLTD_NroFactura
        columnaNueva = New UltraGridColumn(COLTD_NroFactura)
        columnaNueva.Header.VisiblePosition = 7
        columnaNueva.Header.Appearance.TextHAlign = HAlign.Left
        columnaNueva.CellAppearance.TextHAlign = HAlign.Left
        columnaNueva.Width = 100
        columnaNueva.MinWidth = 20
        columnaNueva.SortIndicator = SortIndicator.None
        bndTesoreriaDiaria.Columns.AddRange(New Object() {columnaNueva})
        Me._selectorColumnaTesoreriaDiaria.AddGridColumnToSelector(columnaNueva.Key, String.Empty)

        ''' COLTD_Notificacion
        columnaNueva = New UltraGridColumn(COLTD_Notificacion)
        ' Tratamiento de imagenes
        columnaNueva.CellAppearance.ImageHAlign = HAlign.Center
        columnaNueva.Header.Appearance.ImageHAlign = HAlign.Center
        'Establece la propiedad de Tipo icono GRID Column
        columnaNueva.Header.Appearance.Image = ObtenerIconoParaNotificacionSimbolCabacera(SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)
        columnaNueva.Header.Appearance.ImageAlpha = Alpha.Opaque
        columnaNueva.CellAppearance.ImageAlpha = Alpha.Opaque
        ' Tratamiento se posicion, tamano y sort 
        columnaNueva.Header.VisiblePosition = 8
        columnaNueva.LockedWidth = True
        columnaNueva.Width = SchemaFuente.GridAlturaCabecera
        columnaNueva.MinWidth = SchemaFuente.GridAlturaCabecera
        columnaNueva.MaxWidth = SchemaFuente.GridAlturaCabecera
        columnaNueva.SortIndicator = SortIndicator.None
        bndTesoreriaDiaria.Columns.AddRange(New Object() {columnaNueva})
        Me._selectorColumnaTesoreriaDiaria.AddGridColumnToSelector(columnaNueva.Key, String.Empty)

        ''' COLTD_Notas
        columnaNueva = New UltraGridColumn(COLTD_Notas)
        columnaNueva.Header.VisiblePosition = 9
        columnaNueva.Width = 150
        columnaNueva.MinWidth = 20
        ' Starts hidden like the cliente/proveedor column.
        columnaNueva.Hidden = True
        columnaNueva.SortIndicator = SortIndicator.None
        bndTesoreriaDiaria.Columns.AddRange(New Object() {columnaNueva})
        Me._selectorColumnaTesoreriaDiaria.AddGridColumnToSelector(columnaNueva.Key, String.Empty)

#End Region


        ' Confirmar que ya hemos añadido todas las columnas
        dsTesoreriaDiaria.EndInit()
        _grdTesoreriaDiaria.EndInit()

    End Sub

    ''' <summary>
    ''' Sets header captions and tooltips and the selector labels, then gives every row cell-level
    ''' tooltips based on the numeric Tags that InicializarDataDelGrid stored. Icon columns get an
    ''' empty caption and only a tooltip, so the header image stands alone.
    ''' </summary>
    Private Sub LlevarTexto()
        Dim sTextoLeyenda As String = String.Empty
        Dim rowGrid As UltraGridRow = Nothing

        ' Reassigned by the For Each loop below; no row is read before that.
        rowGrid = Nothing

        '''''''''''''''''''''''''''''''''''''''
        ''' COLUMNAS
        _grdTesoreriaDiaria.DisplayLayout.Bands(0).Columns(COLTD_TipoApunte).Header.Caption = String.Empty
        _grdTesoreriaDiaria.DisplayLayout.Bands(0).Columns(COLTD_TipoApunte).Header.ToolTipText = TomarTexto(15018)    ' Tipo de Apunte
        _grdTesoreriaDiaria.DisplayLayout.Bands(0).Columns(COLTD_Estatus).Header.Caption = String.Empty
        _grdTesoreriaDiaria.DisplayLayout.Bands(0).Columns(COLTD_Estatus).Header.ToolTipText = TomarTexto(15001)      ' Estado del Apunte
        _grdTesoreriaDiaria.DisplayLayout.Bands(0).Columns(COLTD_Fecha).Header.Caption = TomarTexto(12016)  ' Fecha Vencimiento
        _grdTesoreriaDiaria.DisplayLayout.Bands(0).Columns(COLTD_Fecha).Header.ToolTipText = TomarTexto(12016)  ' Fecha Vencimiento
        _grdTesoreriaDiaria.DisplayLayout.Bands(0).Columns(COLTD_Saldo).Header.Caption = TomarTexto(12026)     ' Saldo Fecha Vencimiento
        _grdTesoreriaDiaria.DisplayLayout.Bands(0).Columns(COLTD_Saldo).Header.ToolTipText = TomarTexto(15002)     ' Saldo Fecha Vencimiento
        _grdTesoreriaDiaria.DisplayLayout.Bands(0).Columns(COLTD_Entidad).Header.Caption = String.Empty
        _grdTesoreriaDiaria.DisplayLayout.Bands(0).Columns(COLTD_Entidad).Header.ToolTipText = TomarTexto(15022)     ' Entidad
        _grdTesoreriaDiaria.DisplayLayout.Bands(0).Columns(COLTD_Concepto).Header.Caption = TomarTexto(12024)    ' Concepto
        _grdTesoreriaDiaria.DisplayLayout.Bands(0).Columns(COLTD_Concepto).Header.ToolTipText = TomarTexto(15000)    ' Concepto
        _grdTesoreriaDiaria.DisplayLayout.Bands(0).Columns(COLTD_ClienteProveedor).Header.Caption = TomarTexto(12021) ' Cliente/Proveedor
        _grdTesoreriaDiaria.DisplayLayout.Bands(0).Columns(COLTD_ClienteProveedor).Header.ToolTipText = TomarTexto(12021) ' Cliente/Proveedor
        _grdTesoreriaDiaria.DisplayLayout.Bands(0).Columns(COLTD_NroFactura).Header.Caption = TomarTexto(12027)  ' Numero Factura
        _grdTesoreriaDiaria.DisplayLayout.Bands(0).Columns(COLTD_NroFactura).Header.ToolTipText = TomarTexto(15019)  ' Numero Factura
        _grdTesoreriaDiaria.DisplayLayout.Bands(0).Columns(COLTD_Notificacion).Header.Caption = String.Empty
        _grdTesoreriaDiaria.DisplayLayout.Bands(0).Columns(COLTD_Notificacion).Header.ToolTipText = TomarTexto(37400)  ' Notificacion asociada
        _grdTesoreriaDiaria.DisplayLayout.Bands(0).Columns(COLTD_Notas).Header.Caption = TomarTexto(12014)    ' Notas
        _grdTesoreriaDiaria.DisplayLayout.Bands(0).Columns(COLTD_Notas).Header.ToolTipText = TomarTexto(15006)    ' Notas del apunte
        '''''''''''''''''''''''''''''''''''''''
        ''' OPCIONES del SELECTOR de Columnas
        _selectorColumnaTesoreriaDiaria.LlevatTexto(COLTD_TipoApunte, TomarTexto(12023))   ' Columna Tipo Apunte
        _selectorColumnaTesoreriaDiaria.LlevatTexto(COLTD_Entidad, TomarTexto(12018))   ' Columna Entidad
        _selectorColumnaTesoreriaDiaria.LlevatTexto(COLTD_Estatus, TomarTexto(12025))   ' Columna Estado
        _selectorColumnaTesoreriaDiaria.LlevatTexto(COLTD_Fecha, TomarTexto(12016))  ' Columna Fecha
        _selectorColumnaTesoreriaDiaria.LlevatTexto(COLTD_Concepto, TomarTexto(12024))              ' Columna Concepto
        _selectorColumnaTesoreriaDiaria.LlevatTexto(COLTD_ClienteProveedor, TomarTexto(12021)) ' Columna    Cliente o Proveedor
        _selectorColumnaTesoreriaDiaria.LlevatTexto(COLTD_Saldo, TomarTexto(12026))                 ' Columna Importe 
        _selectorColumnaTesoreriaDiaria.LlevatTexto(COLTD_NroFactura, TomarTexto(12027))      ' Columna NroFactura
        _selectorColumnaTesoreriaDiaria.LlevatTexto(COLTD_Notificacion, TomarTexto(36403))      ' Columna notificacion asokada
        _selectorColumnaTesoreriaDiaria.LlevatTexto(COLTD_Notas, TomarTexto(12014))   ' columna Notas

        '''''''''''''''''''''''''''''''''''''''
        ''' GRID RowByRow        
        For Each rowGrid In _grdTesoreriaDiaria.Rows
            ' Tipo de Apunte 
            Select Case CInt(rowGrid.Cells(COLTD_TipoApunte).Tag) ' TipoApunte
                ' The Tag holds the enIconIDTipo value computed for the row while loading. Any
                ' value not listed leaves the cell without a tooltip.
                Case AlroVio.enIconIDTipo.enitTarea
                    rowGrid.Cells(COLTD_TipoApunte).ToolTipText = TomarTexto(15021)
                Case AlroVio.enIconIDTipo.enitFacturaPagar
                    rowGrid.Cells(COLTD_TipoApunte).ToolTipText = TomarTexto(15013)
                Case AlroVio.enIconIDTipo.enitFacturaCobrar
                    rowGrid.Cells(COLTD_TipoApunte).ToolTipText = TomarTexto(15012)
                Case AlroVio.enIconIDTipo.enitNotaEntrada
                    rowGrid.Cells(COLTD_TipoApunte).ToolTipText = TomarTexto(15011)
                Case AlroVio.enIconIDTipo.enitNotaSalida
                    rowGrid.Cells(COLTD_TipoApunte).ToolTipText = TomarTexto(15010)
                Case AlroVio.enIconIDTipo.enitDocumentosCobrar
                    rowGrid.Cells(COLTD_TipoApunte).ToolTipText = TomarTexto(15020)
                Case AlroVio.enIconIDTipo.enitNomina
                    rowGrid.Cells(COLTD_TipoApunte).ToolTipText = TomarTexto(15009)
                Case AlroVio.enIconIDTipo.enitVencimientoAbiertoLeasing
                    rowGrid.Cells(COLTD_TipoApunte).ToolTipText = TomarTexto(15008)
            End Select

            ' Entidad del Apunte
            rowGrid.Cells(COLTD_Entidad).ToolTipText = CType(rowGrid.Tag, ApunteEntity).EntidadDestino.NombreEntidad

            ' Estado del Apunte
            Select Case CInt(rowGrid.Cells(COLTD_Estatus).Tag)
                ' The Tag holds the row's IdapunteEstatus; any status not listed gets no tooltip.
                Case GTAccesoCapaDatosSoporte.enDBApunteEstatus.enDapuEstNoPagadoCorProxVen '3 ' PorCobrarVencida
                    rowGrid.Cells(COLTD_Estatus).ToolTipText = TomarTexto(15016)
                Case GTAccesoCapaDatosSoporte.enDBApunteEstatus.enDapuEstAbiertoSuPeriodo '1 ' Abierto
                    rowGrid.Cells(COLTD_Estatus).ToolTipText = TomarTexto(15014)
                Case GTAccesoCapaDatosSoporte.enDBApunteEstatus.enDapuEstCerradoConBajaManual '2 ' Cerrado
                    rowGrid.Cells(COLTD_Estatus).ToolTipText = TomarTexto(15015)
                Case GTAccesoCapaDatosSoporte.enDBApunteEstatus.enDapuEstCerradoPorTipoNOGestion '4
                    rowGrid.Cells(COLTD_Estatus).ToolTipText = TomarTexto(15017)
            End Select

            ' Simbolo notificacion
            Select Case CInt(rowGrid.Cells(COLTD_Notificacion).Tag)
                ' The Tag is the 0 or 1 flag set while loading: 0 means no notificacion is linked
                ' and 1 means one is.
                Case 0
                    rowGrid.Cells(COLTD_Notificacion).ToolTipText = TomarTexto(15005)
                Case Is > 0
                    rowGrid.Cells(COLTD_Notificacion).ToolTipText = TomarTexto(37422)
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Clears any existing rows and sets the sort comparers. It then runs the search for the
    ''' selected company, adds one row per apunte with numeric sort Tags, re-applies any active sort
    ''' and activates the first row. Finally it shows the record count and enables option 1 only
    ''' when there are results.
    ''' </summary>
    Private Sub InicializarDataDelGrid()
        Dim datosGrupoEmpresa As EmpresaEntity = Nothing

        Dim rEntidadDestino As ApunteEntity = Nothing
        Dim rsApunteGestion As ApunteCollection = Nothing
        Dim iTipoIcono As enIconIDTipo = enIconIDTipo.enitCalendario
        Dim iEntidadOrden As Integer = -1
        Dim lApunteEstatus As enDBApunteEstatus = enDBApunteEstatus.enDapuEstNoPagadoCorProxVen
        Dim iNotificacion As Integer = -1

        ' Programacion 
        datosGrupoEmpresa = Nothing
        ' One array of ten slots, indexes 0 to 9, is refilled for every apunte and passed to
        ' Rows.Add. Its slots follow the order in which the data source columns were added.
        Dim rowSend As Object(), row As UltraGridRow = Nothing
        ReDim rowSend(9)

        Dim tdRow As UltraGridRow = Nothing

        '' Asigna el APUNTE a GUI
        rsApunteGestion = New ApunteCollection

        '' Informacion del grupo de empresas
        datosGrupoEmpresa = SistemaPreferencias.EmpresaSeleccionada.Empresa

        ' Painting is suspended while rows are added and resumed by EndUpdate after the loop.
        _grdTesoreriaDiaria.BeginUpdate()

        ' Borrar los datos del Grid si los hubiera
        CType(_grdTesoreriaDiaria.DataSource, UltraWinDataSource.UltraDataSource).Rows.Clear()

        ' Establecer el sortIndicator en los campos de interes
        ' Columnas de nuevo tipo
        _grdTesoreriaDiaria.DisplayLayout.Bands(0).Columns.Item(COLTD_Saldo).SortComparer = New RalvoNia.SortParaDoubleTag
        _grdTesoreriaDiaria.DisplayLayout.Bands(0).Columns.Item(COLTD_TipoApunte).SortComparer = New RalvoNia.SortParaIntegerTag
        _grdTesoreriaDiaria.DisplayLayout.Bands(0).Columns.Item(COLTD_Entidad).SortComparer = New RalvoNia.SortParaIntegerTag
        _grdTesoreriaDiaria.DisplayLayout.Bands(0).Columns.Item(COLTD_Estatus).SortComparer = New RalvoNia.SortParaIntegerTag
        _grdTesoreriaDiaria.DisplayLayout.Bands(0).Columns.Item(COLTD_Notificacion).SortComparer = New RalvoNia.SortParaIntegerTag


        '' Obtiene las gestiones
        rsApunteGestion = SoporteApunte.ObtenerApuntesBusqueda(datosGrupoEmpresa.Idempresa, _dicCriterioBusqueda)

        '' Recorre los apuntes
        For Each rEntidadDestino In rsApunteGestion

            '' TIPO Apunte
            iTipoIcono = ObtenerIconoIDTipoParaApunte(rEntidadDestino)

            ''' Llena la fila
            ' Icono tipo apunte
            rowSend(0) = ObtenerIconoParaApunteTipo(iTipoIcono, SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)
            ' Icono ENTIDAD         
            rowSend(1) = ObtenerIconoParaEntidad(rEntidadDestino.EntidadDestino, SistemaPreferencias.UsuarioConectado.AlturaDeLaFila, 2)
            ' Entidad destino (para el order by)
            Select Case rEntidadDestino.EntidadDestino.IdentidadTipo
                Case enDBEntidadTipo.Cliente
                    iEntidadOrden = 1000 + rEntidadDestino.EntidadDestino.SecuenciaEntidad
                Case enDBEntidadTipo.Proveedor
                    iEntidadOrden = 2000 + rEntidadDestino.EntidadDestino.SecuenciaEntidad
            End Select
            ' Icono Estatus
            lApunteEstatus = rEntidadDestino.IdapunteEstatus
            ' The status value is kept both for the icon and as the estatus cell's Tag.
            rowSend(2) = ObtenerIconoParaApunteEstatus(lApunteEstatus, SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)
            ' Fecha apunte
            rowSend(3) = CalendarioInfo.ObtenerFechaCorto(rEntidadDestino.FechaApunte)
            ' Concepto apunte
            If rEntidadDestino.ConceptoApunte.Trim.Length = 0 Then
                rowSend(4) = "-"
            Else
                rowSend(4) = rEntidadDestino.ConceptoApunte
            End If
            ' Cliente/Proveedor
            Select Case rEntidadDestino.IdapunteTipo
                Case enDBApunteTipo.enDapuTipoVencimientoEmitidoGestionClienteCobrar
                    If Not rEntidadDestino.TestCurrentFieldValueForNull(ApunteFieldIndex.Idcliente) Then
                        rowSend(5) = rEntidadDestino.Cliente.NombreCliente
                    Else
                        rowSend(5) = "<< " & TomarTexto(10044) & " >>"
                    End If
                Case enDBApunteTipo.enDapuTipoVencimientoEmitidoGestionProveedorPagar
                    If Not rEntidadDestino.TestCurrentFieldValueForNull(ApunteFieldIndex.Idproveedor) Then
                        rowSend(5) = rEntidadDestino.Proveedor.NombreProveedor
                    Else
                        rowSend(5) = "<< " & TomarTexto(10045) & " >>"
                    End If
                Case enDBApunteTipo.enDapuTipoNomina
                    rowSend(5) = "<< " & TomarTexto(10046) & " >>"
                Case enDBApunteTipo.enDapuTipoTareaSistema
                    rowSend(5) = "<< " & TomarTexto(10047) & " >>"
                Case enDBApunteTipo.enDapuTipoVencimientoNOGestionLeasing
                    rowSend(5) = "<< " & TomarTexto(10048) & " >>"
            End Select

            ' Saldo gestion
            Select Case rEntidadDestino.IdapunteTipo
                Case enDBApunteTipo.enDapuTipoVencimientoEmitidoGestionClienteCobrar, enDBApunteTipo.enDapuTipoVencimientoNOGestionLeasing, enDBApunteTipo.enDapuTipoNomina
                    rowSend(6) = AlroVio.PresentacionNumeros.GetDoubleAsMoneyString(rEntidadDestino.SaldoApunte)
                Case enDBApunteTipo.enDapuTipoVencimientoEmitidoGestionProveedorPagar, enDBApunteTipo.enDapuTipoTareaSistema
                    rowSend(6) = AlroVio.PresentacionNumeros.GetDoubleAsMoneyString(-rEntidadDestino.SaldoApunte)
            End Select
            ' Nro Factura
            If rEntidadDestino.TestCurrentFieldValueForNull(ApunteFieldIndex.NumeroFacturaApunte) Or rEntidadDestino.FacturaApunte.Length = 0 Then
                rowSend(7) = "-"
            Else
                rowSend(7) = rEntidadDestino.FacturaApunte
            End If
            ' El apunte tiene notificacion asociada
            If PeriodoInfo.ApunteTieneNotificacion(rEntidadDestino) Then
                iNotificacion = 1
            Else
                iNotificacion = 0
            End If
            rowSend(8) = ObtenerIconoParaNotificacionSimbol(iNotificacion, SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)
            ' Notas del Apunte
            If rEntidadDestino.TestCurrentFieldValueForNull(ApunteFieldIndex.NotasApunte) Or rEntidadDestino.NotasApunte.Length = 0 Then
                rowSend(9) = "-"
            Else
                rowSend(9) = rEntidadDestino.NotasApunte
            End If
            ''' Inserta la fila
            CType(_grdTesoreriaDiaria.DataSource, UltraWinDataSource.UltraDataSource).Rows.Add(rowSend)

            ' The new row is read as the last grid row, which is the one just added, so the entity
            ' and Tags below can be attached to it.
            tdRow = _grdTesoreriaDiaria.Rows(_grdTesoreriaDiaria.Rows.Count - 1)

            ' Situar el apunte en la fila creada
            tdRow.Tag = rEntidadDestino

            ' Establecer los valores del SortIndicator
            tdRow.Cells(COLTD_TipoApunte).Tag = iTipoIcono
            tdRow.Cells(COLTD_Entidad).Tag = iEntidadOrden
            tdRow.Cells(COLTD_Estatus).Tag = lApunteEstatus
            tdRow.Cells(COLTD_Notificacion).Tag = iNotificacion

            ' The saldo Tag gets the same signed value that is displayed, so sorting and colour
            ' match what the user sees. For example, a supplier saldo of 250 gets a Tag of -250
            ' and the user's negative colour.
            Select Case rEntidadDestino.IdapunteTipo
                Case GTAccesoCapaDatosSoporte.enDBApunteTipo.enDapuTipoVencimientoEmitidoGestionClienteCobrar, GTAccesoCapaDatosSoporte.enDBApunteTipo.enDapuTipoVencimientoNOGestionLeasing, GTAccesoCapaDatosSoporte.enDBApunteTipo.enDapuTipoNomina
                    tdRow.Cells(COLTD_Saldo).Tag = (rEntidadDestino.SaldoApunte)
                    ' Zero and positive values are black, and negative values use the user's
                    ' colour for negative remainders; _gridBeforeRowActivate applies the same rule
                    ' again from the Tag.
                    tdRow.Cells(COLTD_Saldo).Appearance.ForeColor = IIf(rEntidadDestino.SaldoApunte >= 0, Color.Black, SistemaPreferencias.UsuarioConectado.ColorParaRemanentesNegativos)
                Case GTAccesoCapaDatosSoporte.enDBApunteTipo.enDapuTipoVencimientoEmitidoGestionProveedorPagar, GTAccesoCapaDatosSoporte.enDBApunteTipo.enDapuTipoTareaSistema
                    tdRow.Cells(COLTD_Saldo).Tag = (-rEntidadDestino.SaldoApunte)
                    tdRow.Cells(COLTD_Saldo).Appearance.ForeColor = IIf(-rEntidadDestino.SaldoApunte >= 0, Color.Black, SistemaPreferencias.UsuarioConectado.ColorParaRemanentesNegativos)
            End Select
        Next

        _grdTesoreriaDiaria.EndUpdate()
        '' ordenar el grid segun la columnsortuindicator establecida
        If _grdTesoreriaDiaria.DisplayLayout.Bands(0).SortedColumns.Count > 0 Then
            Dim col As UltraGridColumn = _grdTesoreriaDiaria.DisplayLayout.Bands(0).SortedColumns(0)
            Dim s As SortIndicator = _grdTesoreriaDiaria.DisplayLayout.Bands(0).SortedColumns(0).SortIndicator
            col.SortIndicator = SortIndicator.None
            col.SortIndicator = s
        End If
        ' Making the first row active raises BeforeRowActivate, which gives that row its active
        ' colours and records it in _rowUltimoActivo.
        If _grdTesoreriaDiaria.Rows.Count > 0 Then
            _grdTesoreriaDiaria.ActiveRow = _grdTesoreriaDiaria.Rows(0)
        End If

        GridSkinBase.LlevarGridAltura(_grdTesoreriaDiaria)

        _grdTesoreriaDiaria.Refresh()

        ' The count shown is the number of apuntes the search returned.
        Me.PantallaBackgroundPaint.LlevarTexto(TEXTO_NroRegistros, TomarTextoConArgs(36405, rsApunteGestion.Count.ToString))
        ' Option 1 selects the active row, so it is enabled only when there is at least one
        ' result.
        Me.btnOpcion1.Enabled = rsApunteGestion.Count > 0 ' Si hay resultados se habilita la opcion
        ' Repaints the form so the updated free text is drawn.
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Sizes the window to fit all rows, but keeps it at or below 600 pixels by showing fewer rows.
    ''' With no rows, the grid is one row tall and the empty message is placed over it.
    ''' </summary>
    Private Sub InicializarPantallaHeight()

        '' Variables necesarias para las posiciones
        Dim iPosY As Integer = -1
        Dim iOffsetY As Integer = -1
        Dim iPantallaHeight As Integer = -1
        Dim iPosPantallaGridItems As Integer = -1
        Dim iPosGridcabeceraHeight As Integer = -1
        Dim iPosGridCampoHeight As Integer = -1
        Dim iBotonesHeight As Integer = -1
        Dim font As System.Drawing.Font = Nothing

        '' Inicializar las variables necesarias
        iPosY = -1
        iOffsetY = SchemaFuente.PantallaBorde
        iPantallaHeight = -1
        iBotonesHeight = SchemaFuente.BotoneHeight
        ' Remembered so that _Resize knows whether to move the empty-grid message.
        _bGridTieneItems = _grdTesoreriaDiaria.Rows.Count > 0

        '' Obtine valores
        iPosGridcabeceraHeight = SchemaFuente.GridAlturaCabecera
        iPosGridCampoHeight = SchemaFuente.GridAlturaCampo

        ' GRID Gestiones Programadas
        If _grdTesoreriaDiaria.Rows.Count > 0 Then
            iPosPantallaGridItems = _grdTesoreriaDiaria.Rows.Count
            ' Window height = 2 + grid top + header + rows × row height + buttons + 3 borders. For
            ' example, with top 80, header 25, row 20, buttons 30, border 10 and 30 rows, this
            ' gives 767. The loop then drops rows down to 21, which gives 587, and the grid height
            ' becomes 2 + 25 + 420 = 447.
            iPantallaHeight = 2 + _grdTesoreriaDiaria.Top + (iPosGridcabeceraHeight + iPosGridCampoHeight * iPosPantallaGridItems) + iBotonesHeight + iOffsetY * 3
            While iPantallaHeight > 600
                iPosPantallaGridItems = iPosPantallaGridItems - 1
                iPantallaHeight = 2 + _grdTesoreriaDiaria.Top + (iPosGridcabeceraHeight + iPosGridCampoHeight * iPosPantallaGridItems) + iBotonesHeight + iOffsetY * 3
            End While
            ' Establece el height del Grid
            _grdTesoreriaDiaria.Height = 2 + (iPosGridcabeceraHeight + iPosGridCampoHeight * iPosPantallaGridItems)
        Else
            ' Establece el height del Grid
            _grdTesoreriaDiaria.Height = 2 + (iPosGridcabeceraHeight + iPosGridCampoHeight)
        End If
        ' Posicion Y de los botones
        iPosY = 2 + _grdTesoreriaDiaria.Top + iPosGridcabeceraHeight + iPosGridCampoHeight + iBotonesHeight + iOffsetY * 3

        '' Establece el tamano de la pantalla, campos de tipo comboBox
        Me.Height = iPantallaHeight
        ' These size changes raise Resize, but _Resize does nothing until the constructor sets
        ' EsInitializado.
        Me.Width = 800
        ' The window cannot shrink below 550 pixels wide or below the one-row height computed
        ' above.
        Me.MinimumSize = New System.Drawing.Size(550, iPosY)

        ' The empty message spans the full form width and is centred in the band where the first
        ' row would be, just below the grid header.
        If Not _bGridTieneItems Then
            font = New System.Drawing.Font(ColorYFuenteSchemaAntes.FuenteNombre, 11.25F, (FontStyle.Bold Or FontStyle.Italic), GraphicsUnit.Point)
            Me.PantallaBackgroundPaint.LlevarTextoLibre(
                GTI_GridNoTieneItemsTextoKey, _
                TomarTexto(16009), _
                New RectangleF(0, _grdTesoreriaDiaria.Top + iPosGridcabeceraHeight, Me.Width, iPosGridCampoHeight), _
                StringAlignment.Center, _
                font, _
                Brushes.Black)
        End If
    End Sub
#End Region

#End Region
#End Region

#Region " Redimensionar la pantalla "
    ''' <summary>
    ''' Stretches the grid to the new width with the same four-border margin, and fills the height
    ''' down to the button area. For example, a form height of 500 with top 80, buttons 30 and
    ''' border 10 gives a grid height of 360. It does nothing until initialisation has finished.
    ''' </summary>
    Private Sub _Resize(ByVal sender As Object, ByVal e As System.EventArgs)

        '' Variables
        Dim iOffsetY As Integer = -1
        Dim iBotonesHeight As Integer = -1

        '' Inicializacion de variables
        iOffsetY = -1
        iBotonesHeight = -1

        If Me.EsInitializado Then
            '' Obtenemos los datos necesarios
            iOffsetY = SchemaFuente.PantallaBorde
            iBotonesHeight = SchemaFuente.BotoneHeight

            '''''''''''''''''''''''''''''''''''''''''
            ''' Altura/Anchura del grid

            'Redimensiona el grid
            _grdTesoreriaDiaria.Width = Me.Width - iOffsetY * 4
            _grdTesoreriaDiaria.Height = Me.Height - (_grdTesoreriaDiaria.Top + iBotonesHeight + iOffsetY * 3)

            ' When the grid is empty, the message is moved again. Its band now uses the grid's
            ' actual header height and the minimum row height plus the row spacing.
            If Not _bGridTieneItems Then
                Me.PantallaBackgroundPaint.LlevarTexto(
                    GTI_GridNoTieneItemsTextoKey,
                    New RectangleF(
                        0,
                        _grdTesoreriaDiaria.Top + _grdTesoreriaDiaria.DisplayLayout.Bands(0).Columns(0).Header.Height,
                        Me.Width,
                        _grdTesoreriaDiaria.DisplayLayout.Bands(0).Override.MinRowHeight + _grdTesoreriaDiaria.DisplayLayout.Bands(0).Override.RowSpacingBefore
                        )
                     )
            End If
        End If
    End Sub
#End Region

#Region " Grid Gestiones Programadas: Eventos "

    ''' <summary>
    ''' Moves the highlight colours from the previously active row to the new one. Text cells turn
    ''' white on the active row and black otherwise. The saldo cell keeps the user's negative colour
    ''' in both cases when its Tag is below zero. Any exception raised while doing this is caught
    ''' and ignored.
    ''' </summary>
    Private Sub _gridBeforeRowActivate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.RowEventArgs)
        Dim rowGrid As UltraGridRow = Nothing
        Dim datosUsuarioConectado As UsuarioConectado = Nothing
        Dim bTieneValor As Boolean = False

        datosUsuarioConectado = SistemaPreferencias.UsuarioConectado

        Try
            ' La fila que deja de estar activa
            If Not _rowUltimoActivo Is Nothing Then
                rowGrid = _rowUltimoActivo

                ' Estilos
                rowGrid.Cells(COLTD_Fecha).Appearance.ForeColor = Color.Black
                rowGrid.Cells(COLTD_Concepto).Appearance.ForeColor = Color.Black
                rowGrid.Cells(COLTD_ClienteProveedor).Appearance.ForeColor = Color.Black
                rowGrid.Cells(COLTD_NroFactura).Appearance.ForeColor = Color.Black
                rowGrid.Cells(COLTD_Notas).Appearance.ForeColor = Color.Black

                ' Converts the signed saldo stored in the Tag during loading, so the restored
                ' colour matches the one first assigned.
                rowGrid.Cells(COLTD_Saldo).Appearance.ForeColor = IIf(CDbl(rowGrid.Cells(COLTD_Saldo).Tag) >= 0, Color.Black, datosUsuarioConectado.ColorParaRemanentesNegativos)
            End If

            ' La fila se va a activar
            If Not e.Row Is Nothing Then
                rowGrid = e.Row

                ' Estilos
                rowGrid.Cells(COLTD_Fecha).Appearance.ForeColor = Color.White
                rowGrid.Cells(COLTD_Concepto).Appearance.ForeColor = Color.White
                rowGrid.Cells(COLTD_ClienteProveedor).Appearance.ForeColor = Color.White
                rowGrid.Cells(COLTD_NroFactura).Appearance.ForeColor = Color.White
                rowGrid.Cells(COLTD_Notas).Appearance.ForeColor = Color.White

                rowGrid.Cells(COLTD_Saldo).Appearance.ForeColor = IIf(CDbl(rowGrid.Cells(COLTD_Saldo).Tag) >= 0, Color.White, datosUsuarioConectado.ColorParaRemanentesNegativos)

                ' Remembered so the next activation can restore this row's colours; a Nothing row
                ' clears the tracker.
                _rowUltimoActivo = rowGrid
            Else
                _rowUltimoActivo = Nothing
            End If
        Catch
        End Try
    End Sub


    ''' <summary>
    ''' Acts only when no modifier key is held, so Enter, F2 or Escape combined with Shift, Ctrl or
    ''' Alt are ignored here.
    ''' </summary>
    Private Sub _gridKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' si no está prulsada ninguna tecla especial      
        If e.Modifiers = Keys.None Then
            Select Case e.KeyCode
                Case Keys.Enter, Keys.F2
                    Me.ManejarApunteSeleccionado()
                Case Keys.Escape
                    Me._OnEscape()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Utilizado para redireccionar a la pantalla de detalle('Modificar') de cada 
    ''' uno de los recursos 
    ''' </summary>
    ''' <param name="sender">Sender object</param>
    ''' <param name="e">Arguments</param>
    ''' <remarks>
    ''' </remarks>
    Private Sub _gridDoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs)
        ' Takes the grid's active row, not the row carried in the event arguments.
        ManejarApunteSeleccionado()
    End Sub
#End Region

#Region " Propiedades de entrada "
    ''' <summary>
    ''' Read by the caller after the window closes. It is Nothing unless a row was chosen through
    ''' ManejarApunteSeleccionado.
    ''' </summary>
    Public ReadOnly Property ApunteSeleccionado() As ApunteEntity
        Get
            Return Me._apunteSeleccionado
        End Get
    End Property
#End Region

#Region " Metodos Publicos "

    ''' <summary>
    ''' Option 1 is the button shown in InicializarPantalla; it selects the active row the same way
    ''' as Enter, F2 or a double click.
    ''' </summary>
    Protected Overrides Sub OpcionSelected(ByVal iNroDeOpcion As Integer)

        ' Segun el boton pulsado
        Select Case iNroDeOpcion
            Case 1
                Me.ManejarApunteSeleccionado()
        End Select

    End Sub

#End Region

#Region " Metodos Privados "

    ''' <summary>
    ''' With no active row, it does nothing and the window stays open. Otherwise it stores the row's
    ''' ApunteEntity before closing, so ApunteSeleccionado is already set when the caller reads it.
    ''' </summary>
    Private Sub ManejarApunteSeleccionado()
        Dim rowSend As UltraGridRow = Nothing

        ' La linea que esta activa
        rowSend = Me._grdTesoreriaDiaria.ActiveRow
        If Not rowSend Is Nothing Then
            Me._apunteSeleccionado = CType(rowSend.Tag, ApunteEntity)
            Me.CerrarPantalla(True, False)
        End If
    End Sub

#End Region

#Region " Validacion "

    ''' <summary>
    ''' Always returns True; this window has no fields to check.
    ''' </summary>
    Protected Overrides Function Validar() As Boolean
        Dim bValido As Boolean = False

        bValido = True

        Return bValido
    End Function
    ''' <summary>
    ''' Always returns True, the same as Validar.
    ''' </summary>
    Protected Overrides Function Aceptar() As Boolean
        Dim bValido As Boolean = False

        bValido = True

        Return bValido
    End Function

#End Region

End Class
