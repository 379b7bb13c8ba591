' Shows a list of database backup sets in a resizable three-column grid holding name, size and
' description. The constructor keeps the list it is given and then runs its setup steps in a fixed
' order. First it sets screen options and creates the grid, then it positions the grid and wires
' events, then it defines the columns and loads the rows, and last it sizes the window from the
' row count. Each row keeps its backup set object in its Tag. A flag records whether the grid has
' rows, and when it is empty a centered message is painted and kept in place on resize.
Option Strict On
Option Explicit On

Imports MimeNix.ModuloControles
Imports DorraVik

Imports MitaVo
Imports TelsaTra.ContextositioAyuda
Imports GTAccesoCapaDatos.ModuloAccesoCapaDatos
Imports GTAccesoCapaDatos.General

Imports RalvoNia

Public Class frmBBDDRespaldoVisualizar
    Inherits frmBase

    'Constantes
    Private Const COL_Nombre As String = "colNombre"
    Private Const COL_Size As String = "colSize"
    Private Const COL_Descripcion As String = "colDescripcion"

    ''' <summary>
    ''' Set once by the constructor and only read afterwards, walking backwards from the last item;
    ''' if Nothing is passed in, InicializarDataDelGrid fails on Count.
    ''' </summary>
    Private _lsBackupSets As List(Of DDBBBackupSetInfo) = Nothing

    ''' <summary>
    ''' Key used to register the empty-grid message with the background painter in
    ''' InicializarPantallaHeight and to move it later in _Resize.
    ''' </summary>
    Private Const GTI_GridNoTieneItemsTextoKey As String = "GridNoTieneItemsTextoKey"

    ''' <summary>
    ''' Set by InicializarDataDelGrid. InicializarPantallaHeight and _Resize read it to decide
    ''' whether to paint or move the empty-grid message.
    ''' </summary>
    Private _bGridTieneItems As Boolean = False

    ''' <summary>
    ''' The steps must stay in this order: the grid must exist before it is positioned or given
    ''' handlers, and handlers must be attached before the first row is made active so the highlight
    ''' applies.
    ''' </summary>
    Public Sub New(ByVal lsBackupSets As List(Of DDBBBackupSetInfo))

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        MyBase.ModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla.AbmView

        ' Only a reference is kept; the list is not copied or sorted here.
        _lsBackupSets = lsBackupSets

        InicializarPantalla()
        InicializarControlesPosicion()
        InicializarEventosDePantalla()
        InicializarControles()
        InicializarCamposTitulos()
        InicializarValidacion()

        ' Set last on purpose: InicializarPantallaHeight changes Height and Width, which raises
        ' Resize, and _Resize does nothing until this flag is True.
        EsInitializado = True

    End Sub

    ''' <summary>
    ''' Must run first because it creates _grdArchivosRespaldo, which every later step uses.
    ''' </summary>
    Private Sub InicializarPantalla()

        PermiteCambiarTamano = True
        PermiteCerrar = True
        PantallaBackgroundPaint = New BackgroundSkinPantellaStandard
        Header = SoporteDeIdiomas.TomarTexto(78202)
        HeaderImage = My.Resources.BaseDeDatosBackupVisualizar_48x48

        '---Llamada a Crear elementos
        _grdArchivosRespaldo = GridSkinPantalla.GridSkinNormal(Me.Controls, "grdArchivosRespaldo", 0, False)

    End Sub

    ''' <summary>
    ''' Places the grid under the header line with a double border margin. For example, with a
    ''' border of 10 on an 800-wide form, Left is 20 and Width is 760, leaving two borders on each
    ''' side. Height is set later by InicializarPantallaHeight.
    ''' </summary>
    Private Sub InicializarControlesPosicion()

        Dim lTop As Integer = -1
        Dim lLeft As Integer = -1
        Dim lIncrHorizontal As Integer = -1
        Dim lIncrVertical As Integer = -1
        Dim lBotoneHeight As Integer = -1

        Dim iTamanoDeTextoPorCampo As Integer = 175

        lTop = PantallaBackgroundPaint.CabeceraLineaTope + SchemaFuente.PantallaBorde + SchemaFuente.CamposTitulosFuenteTamano
        lLeft = SchemaFuente.PantallaBorde

        lIncrHorizontal = SchemaFuente.PantallaControlesIncrHorz
        lIncrVertical = SchemaFuente.CampoIncrementoVerticalConCabecera
        lBotoneHeight = SchemaFuente.BotoneHeight

        Me._grdArchivosRespaldo.Top = lTop
        Me._grdArchivosRespaldo.Left = lLeft * 2
        Me._grdArchivosRespaldo.Width = Me.Width - (lLeft * 4)

        Me._grdArchivosRespaldo.Enabled = True

    End Sub

    Private Sub InicializarCamposTitulos()

    End Sub

    Private Sub InicializarValidacion()

        'Configuramos las validaciones

        If Me.ModoPantalla <> DorraVik.IBackgroundSkinBase.enModoPantalla.AbmView Then

        End If

    End Sub

    ''' <summary>
    ''' Resize keeps the grid filling the form. The grid handlers close the form on Escape and
    ''' switch the highlight between the row being left and the row being entered.
    ''' </summary>
    Private Sub InicializarEventosDePantalla()

        '------------------
        'Eventos de la pantalla
        '------------------
        AddHandler Me.Resize, AddressOf Me._Resize


        '------------------
        'Eventos de la grilla
        '------------------
        AddHandler Me._grdArchivosRespaldo.KeyDown, AddressOf Me._gridKeyDown
        AddHandler Me._grdArchivosRespaldo.BeforeRowActivate, AddressOf Me._gridBeforeRowActivate
        AddHandler Me._grdArchivosRespaldo.BeforeRowDeactivate, AddressOf Me._gridBeforeRowDeactivate

    End Sub

    Private Sub InicializarControles()

        Me.InicializarVarias()
        Me.InicializarGrid()

    End Sub

    Private Sub InicializarVarias()

    End Sub

    ''' <summary>
    ''' The column selector must exist before InicializarGridColumnas registers columns with it. The
    ''' height step comes after the data load because it uses the loaded row count.
    ''' </summary>
    Private Sub InicializarGrid()

        'lCantidadDeRenglones sirve para calular el alto de la pantalla, que depende de la grilla, si llegamos al máximo de pantalla dejaremos de aumentar las lineas
        Me._selectorColumna = New RalvoNia.SelectorColumna(Me._grdArchivosRespaldo)

        Me.InicializarGridColumnas()
        Me.InicializarDataDelGrid()

        Me.InicializarPantallaHeight()

    End Sub

    Private _selectorColumna As RalvoNia.SelectorColumna = Nothing

    ''' <summary>
    ''' Builds an UltraDataSource with three string columns, binds it to the grid, and then adds
    ''' grid columns with the same keys to band 0. The BeginInit/EndInit pairs frame all column
    ''' changes.
    ''' </summary>
    Private Sub InicializarGridColumnas()

        Dim bdGrilla As Infragistics.Win.UltraWinGrid.UltraGridBand = Me._grdArchivosRespaldo.DisplayLayout.Bands(0)

        Dim dts As Infragistics.Win.UltraWinDataSource.UltraDataSource = New Infragistics.Win.UltraWinDataSource.UltraDataSource()
        Me._grdArchivosRespaldo.DataSource = dts

        Me._grdArchivosRespaldo.BeginInit()
        dts.BeginInit()

        dts.Band.Columns.Add(COL_Nombre, GetType(String))
        dts.Band.Columns.Add(COL_Size, GetType(String))
        dts.Band.Columns.Add(COL_Descripcion, GetType(String))

        '-------------------------------------------------------------------------

        Dim oColumna1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn(COL_Nombre)

        oColumna1.Header.VisiblePosition = 0
        oColumna1.Header.Caption = SoporteDeIdiomas.TomarTexto(12015) 'Nombre
        oColumna1.Header.ToolTipText = SoporteDeIdiomas.TomarTexto(79400)
        oColumna1.Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        oColumna1.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left

        oColumna1.Width = 150
        oColumna1.MinWidth = 20

        ' Each column only shows a descending sort indicator. Because all three data columns are
        ' strings, size values sort as text.
        oColumna1.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Descending
        bdGrilla.Columns.AddRange(New Object() {oColumna1})

        Me._selectorColumna.AddGridColumnToSelector(oColumna1.Key, SoporteDeIdiomas.TomarTexto(12015))
        ' While scrolling, the tip shows the backup name of the row in view.
        Me._grdArchivosRespaldo.DisplayLayout.Bands(0).ScrollTipField = oColumna1.Key

        '-------------------------------------------------------------------------

        Dim oColumna2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn(COL_Size)

        oColumna2.Header.VisiblePosition = 1
        oColumna2.Header.Caption = SoporteDeIdiomas.TomarTexto(78407)
        oColumna2.Header.ToolTipText = SoporteDeIdiomas.TomarTexto(79401)

        oColumna2.Width = 50
        oColumna2.MinWidth = 50
        oColumna2.Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        oColumna2.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right

        oColumna2.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Descending
        bdGrilla.Columns.AddRange(New Object() {oColumna2})

        Me._selectorColumna.AddGridColumnToSelector(oColumna2.Key, SoporteDeIdiomas.TomarTexto(78407))

        '-------------------------------------------------------------------------

        Dim oColumna3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn(COL_Descripcion)

        oColumna3.Header.VisiblePosition = 2
        oColumna3.Header.Caption = SoporteDeIdiomas.TomarTexto(78408) 'Descripción
        oColumna3.Header.ToolTipText = SoporteDeIdiomas.TomarTexto(79402)
        oColumna3.Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        oColumna3.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left

        oColumna3.Width = 200
        oColumna3.MinWidth = 20

        oColumna3.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Descending
        bdGrilla.Columns.AddRange(New Object() {oColumna3})

        Me._selectorColumna.AddGridColumnToSelector(oColumna3.Key, SoporteDeIdiomas.TomarTexto(78408))

        '-------------------------------------------------------------------------

        dts.EndInit()
        Me._grdArchivosRespaldo.EndInit()

    End Sub

    ''' <summary>
    ''' Clears the rows and then adds one per backup set from the last list item to the first. For a
    ''' list A, B, C the grid shows C, B, A.
    ''' </summary>
    Private Sub InicializarDataDelGrid()

        Dim o(2) As Object

        Dim strUnidadOrganizativaId As String = String.Empty
        Dim vs As Infragistics.Win.UltraWinGrid.UltraGridRow = Nothing
        Dim iCont As Integer = -1
        Dim s As DDBBBackupSetInfo = Nothing

        ' Clearing first means a second call does not duplicate rows.
        CType(Me._grdArchivosRespaldo.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Clear()

        For iCont = _lsBackupSets.Count - 1 To 0 Step -1

            s = _lsBackupSets.Item(iCont)

            o(0) = s.Nombre
            o(1) = s.SizeAsString
            o(2) = s.Descripcion

            CType(Me._grdArchivosRespaldo.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Add(o)
            ' Tags the row just added by taking the grid's last row, which relies on Rows.Add
            ' appending at the end. The row event handlers read this Tag back as a
            ' DDBBBackupSetInfo.
            Me._grdArchivosRespaldo.Rows(Me._grdArchivosRespaldo.Rows.Count - 1).Tag = s

        Next

        Me._grdArchivosRespaldo.EndUpdate()

        If Me._grdArchivosRespaldo.Rows.Count > 0 Then
            ' Activating the first row raises BeforeRowActivate, so the top row starts out
            ' highlighted.
            Me._grdArchivosRespaldo.ActiveRow = Me._grdArchivosRespaldo.Rows(0)
            _bGridTieneItems = True
        Else
            _bGridTieneItems = False
        End If

        GridSkinBase.LlevarGridAltura(_grdArchivosRespaldo)
        Me.Invalidate()

    End Sub

    ''' <summary>
    ''' Sizes the grid and the form from the row count, dropping rows until the whole form is at
    ''' most 600 pixels tall. The width is fixed at 800 and the minimum size fits the header plus
    ''' one row.
    ''' </summary>
    Private Sub InicializarPantallaHeight()

        Dim lHeightPantallaAuxRellenoBd As Integer = -1
        Dim lHeightBoton As Integer = -1
        Dim lHeight As Integer = -1
        Dim lHeightMinimo As Integer = -1

        Dim lAlturaCabecera As Integer = -1
        Dim lAlturaRenglon As Integer = -1
        Dim lCantidadDeRenglones As Integer = -1
        Dim ffTextoGridGrandes As Font = Nothing

        lHeightPantallaAuxRellenoBd = SchemaFuente.PantallaBorde
        lHeightBoton = SchemaFuente.BotoneHeight
        lAlturaCabecera = SchemaFuente.GridAlturaCabecera
        lAlturaRenglon = SchemaFuente.GridAlturaCampo

        If Me._grdArchivosRespaldo.Rows.Count > 0 Then

            'en el caso en que se cargen muchos items en la grilla, se achica el tamaño de la grilla hasta que entre en el contenedor
            lCantidadDeRenglones = Me._grdArchivosRespaldo.Rows.Count
            ' Example: Top 60, header 25, row 20, button 30, border 10 and 30 rows give
            ' 2+60+25+600+30+30 = 747. The loop drops rows until 147+20n is at most 600, which
            ' gives n = 22, a form height of 587 and a grid height of 465.
            lHeight = 2 + Me._grdArchivosRespaldo.Top + (lAlturaCabecera + lAlturaRenglon * lCantidadDeRenglones) + lHeightBoton + lHeightPantallaAuxRellenoBd * 3

            Do While lHeight > 600
                lCantidadDeRenglones = lCantidadDeRenglones - 1 ' sacamos un renglon
                lHeight = 2 + Me._grdArchivosRespaldo.Top + (lAlturaCabecera + lAlturaRenglon * lCantidadDeRenglones) + lHeightBoton + lHeightPantallaAuxRellenoBd * 3
            Loop

            Me._grdArchivosRespaldo.Height = lAlturaCabecera + lAlturaRenglon * lCantidadDeRenglones

        Else

            ' With no rows the grid is still one row tall, so the empty message has a row-sized
            ' area under the header.
            Me._grdArchivosRespaldo.Height = lAlturaCabecera + lAlturaRenglon

        End If

        'setea el alto de la pantalla
        lHeightMinimo = 2 + Me._grdArchivosRespaldo.Top + lAlturaCabecera + lAlturaRenglon + lHeightBoton + lHeightPantallaAuxRellenoBd * 3
        Me.Height = lHeight
        Me.Width = 800
        Me._grdArchivosRespaldo.Width = Me.Width - (SchemaFuente.PantallaBorde * 4)
        ' The minimum height equals the formula above with exactly one row, so the user cannot
        ' shrink the form below header plus one row.
        Me.MinimumSize = New System.Drawing.Size(550, lHeightMinimo)

        If Not _bGridTieneItems Then

            ffTextoGridGrandes = New Font(ColorYFuenteSchemaAntes.FuenteNombre, 11.25F, FontStyle.Bold Or FontStyle.Italic, GraphicsUnit.Point)
            ' Paints the localized empty message centered across the whole form width, in the band
            ' where the first row would appear.
            PantallaBackgroundPaint.LlevarTextoLibre(GTI_GridNoTieneItemsTextoKey, SoporteDeIdiomas.TomarTexto(16009), New RectangleF(0, Me._grdArchivosRespaldo.Top + lAlturaCabecera, Me.Width, lAlturaRenglon), StringAlignment.Center, ffTextoGridGrandes, Brushes.Black)

        End If

    End Sub

    '-------------------------------------------------------
    ' 
    ' Eventos de la pantalla
    ' 
    '-------------------------------------------------------
    Private Sub _Resize(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim lPantallaAuxRellenoBd As Integer = -1
        Dim lBotoneHeight As Integer = -1

        ' Skipped during construction, when the grid and the measurements are not ready yet.
        If EsInitializado Then

            lPantallaAuxRellenoBd = SchemaFuente.PantallaBorde
            lBotoneHeight = SchemaFuente.BotoneHeight

            Me._grdArchivosRespaldo.Width = Me.Width - (lPantallaAuxRellenoBd * 4)

            ' The grid takes the form height minus its Top, one button height and three borders.
            ' For example, 587 − (60 + 30 + 30) gives 467.
            Me._grdArchivosRespaldo.Height = Me.Height - (Me._grdArchivosRespaldo.Top + lBotoneHeight + lPantallaAuxRellenoBd * 3)

            If Not _bGridTieneItems Then
                ' Moves the empty message to the current header bottom, with a height of one
                ' minimum row plus its spacing, so it follows width changes.
                PantallaBackgroundPaint.LlevarTexto(GTI_GridNoTieneItemsTextoKey, New System.Drawing.RectangleF(0, Me._grdArchivosRespaldo.Top + Me._grdArchivosRespaldo.DisplayLayout.Bands(0).Columns(0).Header.Height, Me.Width, Me._grdArchivosRespaldo.DisplayLayout.Bands(0).Override.MinRowHeight + Me._grdArchivosRespaldo.DisplayLayout.Bands(0).Override.RowSpacingBefore))
            End If

        End If

    End Sub

    '-------------------------------------------------------
    '
    ' Eventos de la grilla
    '
    '-------------------------------------------------------
    Private Sub _gridKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        ' Only Escape with no modifier key closes the form; Shift+Escape and other combinations
        ' are ignored.
        If e.Modifiers = Nothing Then

            Select Case (e.KeyCode)
                Case Keys.Escape
                    Me._OnEscape()

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Highlights the row being activated with a vertical blue gradient and bold text. The previous
    ''' row's highlight is removed separately in _gridBeforeRowDeactivate.
    ''' </summary>
    Private Sub _gridBeforeRowActivate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.RowEventArgs)

        Dim vs As Infragistics.Win.UltraWinGrid.UltraGridRow = Nothing
        Dim s As DDBBBackupSetInfo = Nothing

        If Not e.Row Is Nothing Then

            vs = e.Row
            s = CType(vs.Tag, DDBBBackupSetInfo)

            ' The alpha level applies only to the border, because BorderAlpha uses it while the
            ' back color and foreground are forced opaque.
            vs.Appearance.AlphaLevel = 125
            vs.Appearance.BorderAlpha = Infragistics.Win.Alpha.UseAlphaLevel
            vs.Appearance.BackColorAlpha = Infragistics.Win.Alpha.Opaque
            vs.Appearance.BackColor = Color.CornflowerBlue
            vs.Appearance.BackColor2 = Color.LightBlue
            vs.Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical

            vs.Appearance.ForegroundAlpha = Infragistics.Win.Alpha.Opaque

            vs.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

        End If

    End Sub

    ''' <summary>
    ''' During this event ActiveRow is still the row being left, so its custom appearance is dropped
    ''' before the next row is highlighted.
    ''' </summary>
    Private Sub _gridBeforeRowDeactivate(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        Dim vs As Infragistics.Win.UltraWinGrid.UltraGridRow = Nothing
        Dim s As DDBBBackupSetInfo = Nothing

        If Not Me._grdArchivosRespaldo.ActiveRow Is Nothing Then

            vs = Me._grdArchivosRespaldo.ActiveRow
            s = CType(vs.Tag, DDBBBackupSetInfo)

            ' Setting Appearance to Nothing returns the row to the grid's default look.
            vs.Appearance = Nothing

        End If

    End Sub

    '-------------------------------------------------------
    'Esta funcion llama a la opcion indicada (PARA teclado)
    '-------------------------------------------------------
    Protected Overrides Sub OpcionSelected(ByVal iNroDeOpcion As Integer)

        Select Case iNroDeOpcion

            Case 1 'Aceptar

        End Select

    End Sub

    '---------------------------------------------
    'Valida los datos ingresados.
    '---------------------------------------------
    Protected Overrides Function Validar() As Boolean

        ' Validation and acceptance both return True, so neither one blocks closing the form.
        Dim bResultado As Boolean = True

        bResultado = True

        Return bResultado

    End Function

    Protected Overrides Function Aceptar() As Boolean

        Dim bResultado As Boolean = True

        bResultado = True

        Return bResultado

    End Function

End Class
