' Shows a plan's entries in a read-mostly grid and lets the user open each editable entry in a
' separate edit dialog, recording which entries were changed during this session. The constructor
' stores the entries and plan limits, builds the grid, fills it sorted by plan number and sizes
' the window to the row count. Row colours depend on whether an entry is in a change list, on its
' status and on whether its date is a non-working day, and the same rules are applied when rows
' are filled, activated, deactivated and edited. Edits are collected in a dictionary keyed by the
' entry's plan number, where an edit that is later undone is dropped again, and the remaining
' entries are exposed through the ApunteCambiar property.
Imports System.ComponentModel
Imports DorraVik.ColorYFuenteSchemaAntes
Imports ElviLin.enumBasicosParaMenusPantalla
Imports Infragistics.Win.UltraWinDataSource
Imports Infragistics.Win.UltraWinGrid
Imports DorraVik
Imports RalvoNia
Imports System.Collections.Generic
Imports MimeNix
Imports CysaTo
Imports CysaTo.CollectionClasses
Imports CysaTo.EntityClasses
Imports MitaVo
Imports GTAccesoCapaDatosSoporte
Imports AlroVio
Imports GTAyudaDeIconos

Public Class frmPlanificacionApuntesVisualizar
    ''' <summary>
    ''' Created by InicializarPantalla. Every later step, from positioning to event wiring and
    ''' filling, assumes this grid already exists.
    ''' </summary>
    Private WithEvents _grdApuntes As UltraGrid = Nothing

    ''' <summary>
    ''' Receives each grid column's key and caption as the columns are built, so the user can pick
    ''' columns by their localized names.
    ''' </summary>
    Private _selectorColumna As SelectorColumna = Nothing

    ''' <summary>
    ''' Column keys are shared by the data source, the grid columns and every cell lookup. The data
    ''' source and the grid column must use the same key for the grid to bind that column.
    ''' </summary>
    Const COL_NroApunteEnPlan As String = "colNroApunteEnPlan"
    Const COL_Fecha As String = "colFecha"
    Const COL_Importe As String = "colImporte"
    Const COL_Estatus As String = "colEstatus"

    ''' <summary>
    ''' Entries of the plan keyed by an integer. Only the values are read, when the grid is filled.
    ''' </summary>
    Private _dicApunteOriginal As Dictionary(Of Integer, ApunteEntity) = Nothing
    ''' <summary>
    ''' Plan numbers of entries that were already in the change list before this screen opened.
    ''' Those rows are always painted green and bold.
    ''' </summary>
    Private _lsApunteCambiarOriginal As List(Of Integer) = Nothing

    ''' <summary>
    ''' Entries edited in this screen, keyed by NroVezPlanApunte and holding the values they had
    ''' before the first edit. An entry is removed again when a later edit restores those values.
    ''' </summary>
    Private _dicApunteCambiar As Dictionary(Of Integer, ApunteCambiar) = Nothing
    ''' <summary>
    ''' When True, the upper date limit given to the edit dialog is derived from the company's last
    ''' possible period instead of the plan's last date.
    ''' </summary>
    Private _bPeriodicosIndefinidosPlan As Boolean = False
    Private _dtFechaInicialPlan As Date = Nothing
    Private _dtFechaUltimoPlan As Date = Nothing

    ''' <summary>
    ''' Set after filling. It decides whether the "no items" text is painted in place of rows, and
    ''' whether _Resize moves that text.
    ''' </summary>
    Private _bGridTieneItems As Boolean = False
    ''' <summary>
    ''' Key under which the "no items" text is registered with the background painter. _Resize uses
    ''' the same key to move that text later.
    ''' </summary>
    Const GTI_GridNoTieneItemsTextoKey As String = "GridNoTieneItemsTextoKey"

    Public Sub New(ByVal modoPantalla As IBackgroundSkinBase.enModoPantalla,
                   ByVal dicApunte As Dictionary(Of Integer, ApunteEntity), ByVal lsApunteCambiarOriginal As List(Of Integer),
                   ByVal bPeriodicosIndefinidosPlan As Boolean, ByVal dtFechaInicialPlan As Date, ByVal dtFechaUltimoPlan As Date)
        ' Llamada necesaria al diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.ModoPantalla = modoPantalla
        ' The dictionary is kept as passed, not copied. InicializarDataDelGrid enumerates it, so
        ' it must not be Nothing.
        Me._dicApunteOriginal = dicApunte
        ' A missing list becomes an empty one, so later Contains checks need no null test.
        If lsApunteCambiarOriginal IsNot Nothing Then
            Me._lsApunteCambiarOriginal = lsApunteCambiarOriginal
        Else
            Me._lsApunteCambiarOriginal = New List(Of Integer)
        End If

        ' Created before InicializarControles fills the grid. While filling, it is therefore
        ' always empty, and only the original list affects the first colouring.
        Me._dicApunteCambiar = New Dictionary(Of Integer, ApunteCambiar)
        Me._bPeriodicosIndefinidosPlan = bPeriodicosIndefinidosPlan
        Me._dtFechaInicialPlan = dtFechaInicialPlan
        Me._dtFechaUltimoPlan = dtFechaUltimoPlan
        ' The order matters. The grid is created first, then positioned, then handlers are
        ' attached before filling. Setting the first active row during filling therefore already
        ' runs _gridBeforeRowActivate and highlights it.
        Me.InicializarPantalla()
        Me.InicializarControlesPosicion()

        Me.InicializarEventosDePantalla()
        Me.InicializarControles()
        Me.InicializarCamposTitulos()

        Me.InicializarValidacion()

        'Tiene que ser el ultimo del todos los Inicializar...()
        Me.EsInitializado = True
    End Sub

    ''' <summary>
    ''' Sets the window's chrome and header, creates the grid control inside this form's Controls,
    ''' and adds the edit button unless the screen is read-only.
    ''' </summary>
    Private Sub InicializarPantalla()
        Me.PermiteCambiarTamano = True
        Me.PermiteCerrar = True

        Me.PantallaBackgroundPaint = New BackgroundSkinPantellaStandard()

        Me.Header = SoporteDeIdiomas.TomarTexto(58207)
        Me.HeaderImage = My.Resources.PlanificacionVisualizarApuntes_48x48

        Me._grdApuntes = GridSkinPantalla.GridSkinNormal(Me.Controls, "grdApuntes", 0, False)

        ' The edit button, bound to F2, only exists in editable modes. OpcionSelected routes its
        ' option number 1 to ManejarApunteEditar.
        If Me.ModoPantalla <> IBackgroundSkinBase.enModoPantalla.SoloLectura Then
            Me.SetButtonOpcion1Visible(True, My.Resources.ApunteEditar_24x24, My.Resources.ApunteEditarDes_24x24x,
                                       SoporteDeIdiomas.TomarTexto(11002), Keys.F2)
        End If
    End Sub

    ''' <summary>
    ''' Places the grid below the header area. Its vertical start is the header line, plus one
    ''' border, plus room for a line of field titles.
    ''' </summary>
    Private Sub InicializarControlesPosicion()
        Dim EdicionPartesVertical As Integer = -1
        Dim EdicionPartesHorizonal As Integer = -1
        Dim OpcionesIncrVert As Integer = -1
        Dim BotoneVertical As Integer = -1
        Dim BotoneHeight As Integer = -1

        '1er Linea, Textos de Campos
        '2do Linea, Botones o Opciones parciales
        EdicionPartesVertical = Me.PantallaBackgroundPaint.CabeceraLineaTope _
                                + SchemaFuente.PantallaBorde _
                                + SchemaFuente.CamposTitulosFuenteTamano

        EdicionPartesHorizonal = SchemaFuente.PantallaBorde
        OpcionesIncrVert = SchemaFuente.PantallaControlesIncrHorz
        BotoneVertical = SchemaFuente.CampoIncrementoVerticalConCabecera
        BotoneHeight = SchemaFuente.BotoneHeight

        Me._grdApuntes.Top = EdicionPartesVertical
        ' The grid starts two borders in from the left and is four borders narrower than the form,
        ' leaving two borders of margin on each side. _Resize keeps the same width rule.
        Me._grdApuntes.Left = EdicionPartesHorizonal * 2
        Me._grdApuntes.Width = Me.Width - EdicionPartesHorizonal * 4
        Me._grdApuntes.Enabled = True
    End Sub

    Private Sub InicializarCamposTitulos()

    End Sub

    Private Sub InicializarValidacion()
        If Me.ModoPantalla <> IBackgroundSkinBase.enModoPantalla.SoloLectura Then

        End If
    End Sub
    Private Sub InicializarEventosDePantalla()
        AddHandler Me.Resize, AddressOf Me._Resize

        AddHandler Me._grdApuntes.KeyDown, AddressOf Me._gridKeyDown
        AddHandler Me._grdApuntes.BeforeRowActivate, AddressOf Me._gridBeforeRowActivate
        AddHandler Me._grdApuntes.BeforeRowDeactivate, AddressOf Me._gridBeforeRowDeactivate
        AddHandler Me._grdApuntes.DoubleClickRow, AddressOf Me._gridDoubleClickRow
    End Sub

    Private Sub InicializarControles()
        Me.InicializarVarias()
        Me.InicializarGrid()
    End Sub

    Private Sub InicializarVarias()

    End Sub

    ''' <summary>
    ''' The column selector must exist before the columns are built, because each column registers
    ''' itself with it.
    ''' </summary>
    Private Sub InicializarGrid()
        Me._selectorColumna = New SelectorColumna(Me._grdApuntes)

        Me.InicializarGridColumnas()

        Me.InicializarDataDelGrid()
        Me.InicializarPantallaHeight()
    End Sub

    ''' <summary>
    ''' Creates an unbound UltraDataSource with four columns, then builds matching grid columns with
    ''' captions, tooltips, widths and positions. The BeginInit/EndInit pairs bracket the whole
    ''' setup so both objects apply it in one go.
    ''' </summary>
    Private Sub InicializarGridColumnas()
        Dim unaGridBand As UltraGridBand = Nothing
        unaGridBand = Me._grdApuntes.DisplayLayout.Bands(0)

        Dim source As UltraDataSource = Nothing

        source = New UltraDataSource()
        Me._grdApuntes.DataSource = source
        CType(Me._grdApuntes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(source, System.ComponentModel.ISupportInitialize).BeginInit()

        ' The order of these four columns defines the index layout of the value array used in
        ' InicializarDataDelGrid: number, date, amount text, status image.
        source.Band.Columns.Add(COL_NroApunteEnPlan, GetType(String))
        source.Band.Columns.Add(COL_Fecha, GetType(String))
        source.Band.Columns.Add(COL_Importe, GetType(String))
        ' The status column holds a Bitmap, so cells show the status icon, not text.
        source.Band.Columns.Add(COL_Estatus, GetType(Bitmap))

        Dim uCol As UltraGridColumn

        uCol = New UltraGridColumn(COL_NroApunteEnPlan)
        uCol.Header.VisiblePosition = 0
        uCol.Header.Caption = SoporteDeIdiomas.TomarTexto(10030) 'Nº 
        uCol.Header.ToolTipText = SoporteDeIdiomas.TomarTexto(59406) 'Número del Apunte en el Plan
        uCol.Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        uCol.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        ' Locked at 50 pixels, because min, max and width are all the same.
        uCol.LockedWidth = True
        uCol.Width = 50
        uCol.MinWidth = 50
        uCol.MaxWidth = 50

        uCol.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled

        unaGridBand.Columns.AddRange(New Object() {uCol})
        Me._selectorColumna.AddGridColumnToSelector(uCol.Key, SoporteDeIdiomas.TomarTexto(10030))
        ' Only the first band carries a scroll tip field, so it is set once, here.
        Me._grdApuntes.DisplayLayout.Bands(0).ScrollTipField = uCol.Key 'Esto hay que hacerlo una vez, en el primer band.


        uCol = New UltraGridColumn(COL_Fecha)
        uCol.Header.VisiblePosition = 1
        uCol.Header.Caption = SoporteDeIdiomas.TomarTexto(12016) 'Fecha
        uCol.Header.ToolTipText = SoporteDeIdiomas.TomarTexto(59405) 'Fecha del Plan para el Apunte
        uCol.Width = 20
        uCol.MinWidth = 20
        uCol.Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        uCol.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left

        uCol.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled

        unaGridBand.Columns.AddRange(New Object() {uCol})
        Me._selectorColumna.AddGridColumnToSelector(uCol.Key, SoporteDeIdiomas.TomarTexto(12016))

        uCol = New UltraGridColumn(COL_Importe)
        uCol.Header.VisiblePosition = 2
        uCol.Header.Caption = SoporteDeIdiomas.TomarTexto(12026) 'Importe
        uCol.Header.ToolTipText = SoporteDeIdiomas.TomarTexto(15002)
        uCol.Width = 20
        uCol.MinWidth = 20
        uCol.Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        uCol.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left

        uCol.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled

        unaGridBand.Columns.AddRange(New Object() {uCol})
        Me._selectorColumna.AddGridColumnToSelector(uCol.Key, SoporteDeIdiomas.TomarTexto(12026))

        ' Image-only column. Its header has an empty caption and an icon sized for the user's row
        ' height, and its width equals the grid header height, which makes the cell roughly
        ' square.
        uCol = New UltraGridColumn(COL_Estatus)
        uCol.CellAppearance.ImageHAlign = Infragistics.Win.HAlign.Center

        uCol.Header.Caption = String.Empty
        uCol.Header.Appearance.ImageHAlign = Infragistics.Win.HAlign.Center
        uCol.Header.Appearance.Image = IconoParaGrid.ObtenerIconoParaApunteEstatusCabacera(SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)
        uCol.Header.Appearance.ImageAlpha = Infragistics.Win.Alpha.Opaque
        uCol.Header.ToolTipText = SoporteDeIdiomas.TomarTexto(15001) 'Estatus (Valido, Rechazado, Aprobado o Pagado)
        uCol.CellAppearance.ImageAlpha = Infragistics.Win.Alpha.Opaque

        uCol.Header.VisiblePosition = 3
        uCol.LockedWidth = True
        uCol.Width = SchemaFuente.GridAlturaCabecera
        uCol.MinWidth = SchemaFuente.GridAlturaCabecera
        uCol.MaxWidth = SchemaFuente.GridAlturaCabecera
        uCol.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled

        unaGridBand.Columns.AddRange(New Object() {uCol})
        ' The header has no text, so the selector gets a separate localized caption for this
        ' column.
        Me._selectorColumna.AddGridColumnToSelector(uCol.Key, SoporteDeIdiomas.TomarTexto(12025))
        CType(source, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._grdApuntes, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub

    ''' <summary>
    ''' Copies the entries into an ApunteCollection, sorts them by plan number from highest to
    ''' lowest, and adds one grid row per entry. Each row's Tag holds the entity, so later handlers
    ''' can work on the row without looking it up again. It then activates the first row and records
    ''' whether the grid has items.
    ''' </summary>
    Private Sub InicializarDataDelGrid()
        ' A single array is reused for every row. Rows.Add takes the values while the array is
        ' filled, so later iterations overwriting it do not affect earlier rows.
        Dim tieneItems() As Object = {Nothing, Nothing, Nothing, Nothing}
        Dim unApunte As ApunteEntity = Nothing
        Dim uApuntes As ApunteCollection = Nothing
        Dim importe As Double = Nothing
        Dim icl As SimpleItemCheckList = Nothing
        Dim ugrRow As UltraGridRow = Nothing
        Dim auxStrEstatus As String = String.Empty
        importe = -1
        ugrRow = Nothing

        uApuntes = New ApunteCollection

        For Each unApunte In Me._dicApunteOriginal.Values
            uApuntes.Add(unApunte)
        Next
        ' Descending order puts the entry with the highest NroVezPlanApunte at the top. For
        ' example, numbers 1, 2 and 3 appear as 3, 2, 1.
        uApuntes.Sort(ApunteFieldIndex.NroVezPlanApunte, System.ComponentModel.ListSortDirection.Descending, New SortInteger)

        ' BeginUpdate and EndUpdate suspend grid painting while all rows are cleared and re-added.
        Me._grdApuntes.BeginUpdate()

        CType(Me._grdApuntes.DataSource, UltraDataSource).Rows.Clear()

        For Each unApunte In uApuntes
            ' The sign of the shown amount comes from the entry type. Haber keeps SaldoApunte as
            ' is, Debe negates it. A Debe entry with a balance of 150 shows -150 and takes the
            ' negative-remainder colour, because only amounts above zero get the positive colour.
            Select Case unApunte.IdapunteTipo
                Case enDBApunteTipo.Haber
                    importe = unApunte.SaldoApunte
                Case enDBApunteTipo.Debe
                    importe = -unApunte.SaldoApunte
            End Select

            tieneItems(0) = unApunte.NroVezPlanApunte.ToString()
            tieneItems(1) = CalendarioInfo.ObtenerFechaCorto(unApunte.FechaApunte)

            tieneItems(2) = PresentacionNumeros.GetDoubleAsMoneyString(importe)
            tieneItems(3) = IconoParaGrid.ObtenerIconoParaApunteEstatus(unApunte.IdapunteEstatus, SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)

            ' Only the four listed statuses set a tooltip text. The variable is not cleared
            ' between rows.
            Select Case unApunte.IdapunteEstatus
                Case enDBApunteEstatus.NoValido
                    auxStrEstatus = SoporteDeIdiomas.TomarTexto(15016)  'No Valido no se Muestra
                Case enDBApunteEstatus.Valido
                    auxStrEstatus = SoporteDeIdiomas.TomarTexto(15014)  'Valido
                Case enDBApunteEstatus.Aprobado
                    auxStrEstatus = SoporteDeIdiomas.TomarTexto(15015)  'Aprobado
                Case enDBApunteEstatus.Pagado
                    auxStrEstatus = SoporteDeIdiomas.TomarTexto(15017)  'Pagado
            End Select

            CType(Me._grdApuntes.DataSource, UltraDataSource).Rows.Add(tieneItems)
            ' Rows added to the data source come last in the grid's row collection, so the last
            ' index fetches the row just added. Sorting is disabled on every column, so this order
            ' does not change.
            ugrRow = Me._grdApuntes.Rows.Item(Me._grdApuntes.Rows.Count - 1)

            ugrRow.Tag = unApunte
            ugrRow.Cells.Item(COL_Estatus).ToolTipText = auxStrEstatus

            ' Colour precedence: entries already in the change list are green and bold. Valid or
            ' paid entries use the non-working-day colour when their date is not a working day,
            ' and the default colour otherwise. Everything else, meaning not valid or approved, is
            ' dark grey. The same order is used in the activate, deactivate and edit paths and
            ' must be kept in sync with them.
            If (Me._lsApunteCambiarOriginal.Contains(unApunte.NroVezPlanApunte)) Then
                'Apunte de este plan que esta en Lista
                ugrRow.Appearance.ForeColor = Color.Green
                ugrRow.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                ugrRow.Cells.Item(COL_Importe).Appearance.ForeColor = IIf(importe > 0, Color.Green, SistemaPreferencias.UsuarioConectado.ColorParaRemanentesNegativos)

            ElseIf unApunte.IdapunteEstatus = enDBApunteEstatus.Valido Or
                   unApunte.IdapunteEstatus = enDBApunteEstatus.Pagado Then
                '' Apunte de Plan NO en Lista Cambiar y valido o pagado
                If SistemaPreferencias.EmpresaSeleccionada.EsDiaNoLaborable(unApunte.FechaApunte) Then
                    ugrRow.Appearance.ForeColor = SistemaPreferencias.UsuarioConectado.ColorParaLosDiasNoLaborables
                    ugrRow.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.False
                    ugrRow.Cells.Item(COL_Importe).Appearance.ForeColor = IIf(importe > 0, SistemaPreferencias.UsuarioConectado.ColorParaLosDiasNoLaborables, SistemaPreferencias.UsuarioConectado.ColorParaRemanentesNegativos)

                Else
                    ' Only the amount cell is coloured here. The row keeps the grid's default fore
                    ' colour.
                    ugrRow.Cells.Item(COL_Importe).Appearance.ForeColor = IIf(importe > 0, Color.Black, SistemaPreferencias.UsuarioConectado.ColorParaRemanentesNegativos)

                End If
            Else
                '' Apunte de Plan NO en Lista Cambiar y no valido o aprobado
                ugrRow.Appearance.ForeColor = Color.DarkGray
                ugrRow.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.False
                ugrRow.Cells.Item(COL_Importe).Appearance.ForeColor = Color.DarkGray
            End If
        Next


        Me._grdApuntes.EndUpdate()
        ' Activating the first row fires BeforeRowActivate, which highlights it and enables or
        ' disables the edit button for it.
        If Me._grdApuntes.Rows.Count > 0 Then
            Me._grdApuntes.ActiveRow = Me._grdApuntes.Rows(0)
            Me._bGridTieneItems = True
        Else
            Me._bGridTieneItems = False
        End If

        ' Passes the grid to the shared skin helper after the rows are in place.
        GridSkinBase.LlevarGridAltura(Me._grdApuntes)

        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Sizes the grid and the form to the number of rows, capped so the form is at most 600 pixels
    ''' high. With an empty grid, it leaves room for one row and registers a centred "no items" text
    ''' in that space.
    ''' </summary>
    Private Sub InicializarPantallaHeight()
        Dim BordeDePantalla As Integer = -1
        Dim altoDeSectorBoton As Integer = -1
        Dim EdicionPartesVerticalHeight As Integer = -1
        Dim grid_AltoDeLaCabecera As Integer = -1
        Dim grid_AltoDeUnoCampo As Integer = -1
        Dim grid_AltoDeUnoCampoTodo As Integer = -1
        Dim cantidadDeCampos As Integer = -1
        Dim fontAux As System.Drawing.Font = Nothing

        BordeDePantalla = SchemaFuente.PantallaBorde
        altoDeSectorBoton = SchemaFuente.BotoneHeight

        grid_AltoDeLaCabecera = SchemaFuente.GridAlturaCabecera
        grid_AltoDeUnoCampo = SchemaFuente.GridAlturaCampo

        If Me._grdApuntes.Rows.Count > 0 Then
            cantidadDeCampos = Me._grdApuntes.Rows.Count

            ' The total height is 2, plus the grid top, the grid header, one row height per row,
            ' the button strip and three borders.
            EdicionPartesVerticalHeight = 2 + Me._grdApuntes.Top + grid_AltoDeLaCabecera + (grid_AltoDeUnoCampo * cantidadDeCampos) + altoDeSectorBoton + (BordeDePantalla * 3)
            ' Rows are dropped one at a time until the form fits in 600 pixels. With, say, top 60,
            ' header 25, row 20, buttons 30 and border 10, 40 rows give 947. The loop stops at 22
            ' rows (147 + 440 = 587), and the grid becomes 25 + 440 = 465 high.
            Do While EdicionPartesVerticalHeight > 600
                cantidadDeCampos = cantidadDeCampos - 1
                EdicionPartesVerticalHeight = 2 + Me._grdApuntes.Top + grid_AltoDeLaCabecera + (grid_AltoDeUnoCampo * cantidadDeCampos) + altoDeSectorBoton + (BordeDePantalla * 3)
            Loop

            Me._grdApuntes.Height = grid_AltoDeLaCabecera + (grid_AltoDeUnoCampo * cantidadDeCampos)
        Else
            Me._grdApuntes.Height = grid_AltoDeLaCabecera + grid_AltoDeUnoCampo

        End If

        ' The height of a form with exactly one row. Used as the minimum height, so the user
        ' cannot shrink the window below one visible row.
        grid_AltoDeUnoCampoTodo = 2 + Me._grdApuntes.Top + grid_AltoDeLaCabecera + grid_AltoDeUnoCampo _
                                    + altoDeSectorBoton + (BordeDePantalla * 3)

        Me.Height = EdicionPartesVerticalHeight
        ' Width is fixed at 800 after the height is set. The minimum width is 550.
        Me.Width = 800
        Me.MinimumSize = New System.Drawing.Size(550, grid_AltoDeUnoCampoTodo)

        If Not Me._bGridTieneItems Then
            fontAux = New System.Drawing.Font(ColorYFuenteSchemaAntes.FuenteNombre, 11.25!,
                            CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle),
                            System.Drawing.GraphicsUnit.Point)
            ' The text is drawn by the background painter, not by the grid, so it is registered
            ' with a rectangle. _Resize later moves it using the same key.
            Me.PantallaBackgroundPaint.LlevarTextoLibre(GTI_GridNoTieneItemsTextoKey,
                                                    SoporteDeIdiomas.TomarTexto(16009),
                                                    New RectangleF(0, Me._grdApuntes.Top + grid_AltoDeLaCabecera,
                                                                   Me.Width, grid_AltoDeUnoCampo),
                                                                   StringAlignment.Center, fontAux, Brushes.Black)

        End If
    End Sub

    ''' <summary>
    ''' Skipped until construction has finished, because resizes during initialization would run
    ''' before the grid and sizes are in place. After that, the grid follows the form: it keeps a
    ''' four-border width margin and fills down to the button strip.
    ''' </summary>
    Private Sub _Resize(ByVal sender As Object, ByVal e As EventArgs)
        Dim BordeDePantalla As Integer = -1
        Dim altoDeSectorBoton As Integer = -1

        If EsInitializado Then
            BordeDePantalla = SchemaFuente.PantallaBorde
            altoDeSectorBoton = SchemaFuente.BotoneHeight

            Me._grdApuntes.Width = Me.Width - (BordeDePantalla * 4)
            ' The grid's height is whatever remains of the form height after the grid top, the
            ' button strip and three borders.
            Me._grdApuntes.Height = Me.Height - (Me._grdApuntes.Top + altoDeSectorBoton + BordeDePantalla * 3)

            If Not Me._bGridTieneItems Then
                ' Moves the "no items" text to the first row's position, just under the column
                ' header, with the height of one row including its spacing.
                Me.PantallaBackgroundPaint.LlevarTexto(GTI_GridNoTieneItemsTextoKey,
                                                New RectangleF(0, Me._grdApuntes.Top +
                                                                  Me._grdApuntes.DisplayLayout.Bands(0).Columns(0).Header.Height,
                                                               Me.Width,
                                                               Me._grdApuntes.DisplayLayout.Bands(0).Override.MinRowHeight +
                                                               Me._grdApuntes.DisplayLayout.Bands(0).Override.RowSpacingBefore))

            End If
        End If
    End Sub

#Region "BEFORE Activate y Deactivate"

    ''' <summary>
    ''' Only reacts to keys pressed without Shift, Ctrl or Alt. Enter and F2 open the editor for the
    ''' active row, and Escape goes to the base screen's escape handling.
    ''' </summary>
    Private Sub _gridKeyDown(sender As Object, e As KeyEventArgs)
        If e.Modifiers = Keys.None Then

            Select Case e.KeyCode
                Case Keys.Enter, Keys.F2
                    Me.ManejarApunteEditar()
                Case Keys.Escape
                    Me._OnEscape()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Highlights the row about to become active with a semi-transparent vertical gradient and bold
    ''' text. It then picks the text colours by the same precedence used when filling, and enables
    ''' or disables the edit button to match. Entries changed in this session count as "in list"
    ''' here, just like the original list.
    ''' </summary>
    Private Sub _gridBeforeRowActivate(sender As Object, e As Infragistics.Win.UltraWinGrid.RowEventArgs)
        Dim ugrRow As UltraGridRow = Nothing
        Dim unApunte As ApunteEntity = Nothing
        Dim importe As Double = Nothing
        ugrRow = Nothing
        unApunte = Nothing
        importe = -1

        If Not e.Row Is Nothing Then
            ugrRow = e.Row
            ' The Tag holds the ApunteEntity set when the row was filled. Every handler relies on
            ' it.
            unApunte = CType(ugrRow.Tag, ApunteEntity) 'Tomo el Tag con toda la Clase procesada; para no recalcularla

            ugrRow.Appearance.AlphaLevel = 125
            ugrRow.Appearance.BorderAlpha = Infragistics.Win.Alpha.Transparent
            ugrRow.Appearance.BackColorAlpha = Infragistics.Win.Alpha.UseAlphaLevel
            ugrRow.Appearance.BackColor = Color.CornflowerBlue
            ugrRow.Appearance.BackColor2 = Color.LightBlue
            ugrRow.Appearance.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
            ugrRow.Appearance.ForegroundAlpha = Infragistics.Win.Alpha.Opaque

            ugrRow.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True

            Select Case unApunte.IdapunteTipo
                Case enDBApunteTipo.Haber
                    importe = unApunte.SaldoApunte
                Case enDBApunteTipo.Debe
                    importe = -unApunte.SaldoApunte
            End Select

            If Me._dicApunteCambiar.ContainsKey(unApunte.NroVezPlanApunte) Or
                Me._lsApunteCambiarOriginal.Contains(unApunte.NroVezPlanApunte) Then
                'Apunte de este plan que esta en Lista
                ugrRow.Appearance.ForeColor = Color.Green
                ugrRow.Cells.Item(COL_Importe).Appearance.ForeColor = IIf(importe > 0, Color.Green, SistemaPreferencias.UsuarioConectado.ColorParaRemanentesNegativos)

                Me.btnOpcion1.Enabled = True
                Me.ttBase.SetToolTip(Me.btnOpcion1, SoporteDeIdiomas.TomarTexto(11002)) 'Editar Apunte

            ElseIf unApunte.IdapunteEstatus = enDBApunteEstatus.Valido Or
                   unApunte.IdapunteEstatus = enDBApunteEstatus.Pagado Then
                '' Apunte de Plan NO en Lista Cambiar y valido o pagado
                If SistemaPreferencias.EmpresaSeleccionada.EsDiaNoLaborable(unApunte.FechaApunte) Then
                    ugrRow.Appearance.ForeColor = SistemaPreferencias.UsuarioConectado.ColorParaLosDiasNoLaborables
                    ugrRow.Cells.Item(COL_Importe).Appearance.ForeColor = IIf(importe > 0, SistemaPreferencias.UsuarioConectado.ColorParaLosDiasNoLaborables, SistemaPreferencias.UsuarioConectado.ColorParaRemanentesNegativos)

                Else
                    ' White text on the blue highlight replaces the default black used for
                    ' non-highlighted rows.
                    ugrRow.Appearance.ForeColor = Color.White
                    ugrRow.Cells.Item(COL_Importe).Appearance.ForeColor = IIf(importe > 0, Color.White, SistemaPreferencias.UsuarioConectado.ColorParaRemanentesNegativos)

                End If

                Me.btnOpcion1.Enabled = True
                Me.ttBase.SetToolTip(Me.btnOpcion1, SoporteDeIdiomas.TomarTexto(11002)) 'Editar Apunte
            Else
                '' Apunte de Plan NO en Lista Cambiar y no valido o aprobado
                ugrRow.Appearance.ForeColor = Color.LightGray
                ugrRow.Cells.Item(COL_Importe).Appearance.ForeColor = Color.LightGray

                ' Entries that are neither in a list nor valid or paid disable the edit button,
                ' and the tooltip explains that editing is unavailable.
                Me.btnOpcion1.Enabled = False
                Me.ttBase.SetToolTip(Me.btnOpcion1, SoporteDeIdiomas.TomarTextoConArgs(59002, SoporteDeIdiomas.TomarTexto(11002))) 'Editar Apunte
            End If
        End If
    End Sub
    ''' <summary>
    ''' Undoes the activation highlight on the row being left. It resets the row's appearance, then
    ''' reapplies the resting colours by the same precedence as InicializarDataDelGrid. Entries
    ''' changed in this session also count as "in list" here.
    ''' </summary>
    Private Sub _gridBeforeRowDeactivate(sender As Object, e As CancelEventArgs)
        Dim ugrRow As UltraGridRow = Nothing
        Dim unApunte As ApunteEntity = Nothing
        Dim importe As Double = Nothing
        ugrRow = Nothing
        unApunte = Nothing
        importe = -1

        If Not Me._grdApuntes.ActiveRow Is Nothing Then
            ugrRow = Me._grdApuntes.ActiveRow
            unApunte = CType(ugrRow.Tag, ApunteEntity) 'Tomo el Tag con toda la Clase procesada; para no recalcularla

            ' Resetting the appearance removes the gradient, alpha and bold set on activation, so
            ' only the colours set below remain.
            ugrRow.Appearance = Nothing

            Select Case unApunte.IdapunteTipo
                Case enDBApunteTipo.Haber
                    importe = unApunte.SaldoApunte
                Case enDBApunteTipo.Debe
                    importe = -unApunte.SaldoApunte
            End Select
            If Me._dicApunteCambiar.ContainsKey(unApunte.NroVezPlanApunte) Or
                Me._lsApunteCambiarOriginal.Contains(unApunte.NroVezPlanApunte) Then
                'Apunte de este plan que esta en Lista
                ugrRow.Appearance.ForeColor = Color.Green
                ugrRow.Appearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
                ugrRow.Cells.Item(COL_Importe).Appearance.ForeColor = IIf(importe > 0, Color.Green, SistemaPreferencias.UsuarioConectado.ColorParaRemanentesNegativos)

            ElseIf unApunte.IdapunteEstatus = enDBApunteEstatus.Valido Or
                   unApunte.IdapunteEstatus = enDBApunteEstatus.Pagado Then
                '' Apunte de Plan NO en Lista Cambiar y valido o pagado
                If SistemaPreferencias.EmpresaSeleccionada.EsDiaNoLaborable(unApunte.FechaApunte) Then
                    ugrRow.Appearance.ForeColor = SistemaPreferencias.UsuarioConectado.ColorParaLosDiasNoLaborables
                    ugrRow.Cells.Item(COL_Importe).Appearance.ForeColor = IIf(importe > 0, SistemaPreferencias.UsuarioConectado.ColorParaLosDiasNoLaborables, SistemaPreferencias.UsuarioConectado.ColorParaRemanentesNegativos)

                Else
                    ' For valid or paid entries on a working day, only the amount cell is
                    ' coloured. The row's text colour comes back from the reset appearance.
                    ugrRow.Cells.Item(COL_Importe).Appearance.ForeColor = IIf(importe > 0, Color.Black, SistemaPreferencias.UsuarioConectado.ColorParaRemanentesNegativos)

                End If
            Else
                '' Apunte de Plan NO en Lista Cambiar y no valido o aprobado
                ugrRow.Appearance.ForeColor = Color.DarkGray
                ugrRow.Cells.Item(COL_Importe).Appearance.ForeColor = Color.DarkGray
            End If
        End If
    End Sub

#End Region

#Region "DoubleClick de Item WhidowLayout"

    Private Sub _gridDoubleClickRow(ByVal sender As Object, e As DoubleClickRowEventArgs)
        Me.ManejarApunteEditar()
    End Sub

#End Region

#Region "Propiedades y Metodos"

    ''' <summary>
    ''' Builds a new list on each call from the entities edited in this session. It is empty when
    ''' nothing was changed, or when every change was undone. Entries from the original change list
    ''' are not included unless they were edited here.
    ''' </summary>
    Public ReadOnly Property ApunteCambiar As List(Of ApunteEntity)
        Get
            Dim ulsApunte As List(Of ApunteEntity) = Nothing
            Dim unApunteCambiar As ApunteCambiar = Nothing
            unApunteCambiar = Nothing

            ulsApunte = New List(Of ApunteEntity)

            ' Returns the entity objects themselves, which already carry the edited values, not
            ' the stored originals.
            For Each unApunteCambiar In Me._dicApunteCambiar.Values
                ulsApunte.Add(unApunteCambiar.Apunte)
            Next

            Return ulsApunte
        End Get
    End Property

#End Region

#Region "Botones secundarios"

    ''' <summary>
    ''' Option 1 is the edit button, which only exists outside read-only mode.
    ''' </summary>
    Protected Overrides Sub OpcionSelected(iNroDeOpcion As Integer)
        Select Case iNroDeOpcion
            Case 1
                Me.ManejarApunteEditar()
        End Select

    End Sub

    ''' <summary>
    ''' Opens the edit dialog for the active row's entry and refreshes that row afterwards. It adds
    ''' the entry to _dicApunteCambiar on its first edit, or removes it when date, balance and
    ''' status are back to their original values. Finally it marks the screen dirty while any change
    ''' remains. The dialog works on the same entity object, so the refresh reads the edited values
    ''' straight from it.
    ''' </summary>
    Private Sub ManejarApunteEditar()
        Dim ufrmPlanificacionApunteEditar As frmPlanificacionApunteEditar = Nothing
        Dim unApunte As ApunteEntity = Nothing
        Dim unApunteCambiar As ApunteCambiar = Nothing
        Dim importe As Double = Nothing
        ufrmPlanificacionApunteEditar = Nothing
        unApunte = Nothing
        unApunteCambiar = Nothing
        Dim ugrRow As UltraGridRow = Nothing
        Dim fechaActual As Date = Nothing
        fechaActual = Nothing
        Dim saldoActual As Double = Nothing
        saldoActual = 0
        Dim strFactura As String = String.Empty
        Dim nEstatusNMinima As Integer = -1
        importe = -1
        ugrRow = Nothing
        ' Hides any tooltip left visible on the form before a dialog may open.
        Me.ttBase.Hide(Me)

        If Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.SoloLectura Then
            Exit Sub
        End If

        ugrRow = Me._grdApuntes.ActiveRow

        If Not ugrRow Is Nothing Then
            unApunte = CType(Me._grdApuntes.ActiveRow.Tag, ApunteEntity)

            ' Approved or not-valid entries cannot be opened, unless an earlier edit on this screen
            ' already put them in _dicApunteCambiar. Those are kept editable so the user can undo
            ' an earlier edit.
            If (unApunte.IdapunteEstatus = enDBApunteEstatus.Aprobado Or unApunte.IdapunteEstatus = enDBApunteEstatus.NoValido) And
                Not Me._dicApunteCambiar.ContainsKey(unApunte.NroVezPlanApunte) Then
                'Apunte no posible de Cambiar y 
                'Nada que tocar
                Exit Sub
            End If

            ' These values are captured before the dialog opens, because the dialog may change the
            ' entity. They become the originals stored with a first edit.
            fechaActual = unApunte.FechaApunte
            saldoActual = unApunte.SaldoApunte
            nEstatusNMinima = unApunte.IdapunteEstatus
            strFactura = unApunte.FacturaApunte

            ' The editor's allowed date range starts at the plan's first date. For indefinite
            ' periodic plans, the end is one day short of a year after the first day of the
            ' company's last possible period, instead of the plan's last date.
            If Not Me._bPeriodicosIndefinidosPlan Then
                ufrmPlanificacionApunteEditar = New frmPlanificacionApunteEditar(unApunte, Me._dtFechaInicialPlan, Me._dtFechaUltimoPlan)
            Else
                ufrmPlanificacionApunteEditar = New frmPlanificacionApunteEditar(unApunte, Me._dtFechaInicialPlan, SistemaPreferencias.EmpresaSeleccionada.FechaUltimoPeriodoPosiblePrimerDia.AddYears(1).AddDays(-1))
            End If

            ' Modal. The code below runs only after the dialog closes, and only for an OK result.
            ufrmPlanificacionApunteEditar.ShowDialog(Me)

            If ufrmPlanificacionApunteEditar.ResultadoDePantalla = enResultadoDePantalla.OK Then
                Select Case unApunte.IdapunteTipo
                    Case enDBApunteTipo.Haber
                        importe = unApunte.SaldoApunte
                    Case enDBApunteTipo.Debe
                        importe = -unApunte.SaldoApunte
                End Select

                ' Only the date, amount and status cells are refreshed. The plan number does not
                ' change through editing.
                ugrRow.Cells.Item(COL_Fecha).Value = CalendarioInfo.ObtenerFechaCorto(unApunte.FechaApunte)
                ugrRow.Cells.Item(COL_Importe).Value = PresentacionNumeros.GetDoubleAsMoneyString(importe)
                ugrRow.Cells.Item(COL_Estatus).Value = IconoParaGrid.ObtenerIconoParaApunteEstatus(unApunte.IdapunteEstatus, SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)

                Select Case unApunte.IdapunteEstatus
                    Case enDBApunteEstatus.NoValido
                        ugrRow.Cells.Item(COL_Estatus).ToolTipText = SoporteDeIdiomas.TomarTexto(15016)  'No Valido no se Muestra
                    Case enDBApunteEstatus.Valido
                        ugrRow.Cells.Item(COL_Estatus).ToolTipText = SoporteDeIdiomas.TomarTexto(15014)  'Valido
                    Case enDBApunteEstatus.Aprobado
                        ugrRow.Cells.Item(COL_Estatus).ToolTipText = SoporteDeIdiomas.TomarTexto(15015)  'Aprobado
                    Case enDBApunteEstatus.Pagado
                        ugrRow.Cells.Item(COL_Estatus).ToolTipText = SoporteDeIdiomas.TomarTexto(15017)  'Pagado
                End Select

                ' On the first edit, the captured values are stored as the originals. Later edits
                ' of the same entry keep those first originals, so the comparison below always
                ' checks against the state before this session.
                If Not Me._dicApunteCambiar.ContainsKey(unApunte.NroVezPlanApunte) Then
                    Me._dicApunteCambiar.Add(unApunte.NroVezPlanApunte,
                                             New ApunteCambiar(unApunte, fechaActual, CType(unApunte.IdapunteTipo, enDBApunteTipo),
                                                               CType(nEstatusNMinima, enDBApunteEstatus),
                                                               unApunte.EntidadDestino.IdentidadTipo, saldoActual, strFactura))
                Else
                    unApunteCambiar = Me._dicApunteCambiar.Item(unApunte.NroVezPlanApunte)
                    ' If the date, the balance and the status all match the originals, the edit is
                    ' treated as undone and the entry leaves the change set. The invoice is not
                    ' part of this comparison.
                    If unApunte.FechaApunte = unApunteCambiar.FechaOriginal And
                        unApunte.SaldoApunte = unApunteCambiar.SaldoOriginal And
                        CType(unApunteCambiar.EstatusDeApunteOrginal, Integer) = unApunte.IdapunteEstatus Then
                        Me._dicApunteCambiar.Remove(unApunte.NroVezPlanApunte)
                    End If
                End If

                ' The row is still active at this point, so the highlight colours from
                ' _gridBeforeRowActivate are used (green or white, not black). Status is not
                ' checked here, because only editable rows reach this code.
                If Me._dicApunteCambiar.ContainsKey(unApunte.NroVezPlanApunte) Or
                    Me._lsApunteCambiarOriginal.Contains(unApunte.NroVezPlanApunte) Then
                    'Apunte de este plan que esta en Lista
                    ugrRow.Appearance.ForeColor = Color.Green
                    ugrRow.Cells.Item(COL_Importe).Appearance.ForeColor = IIf(importe > 0, Color.Green, SistemaPreferencias.UsuarioConectado.ColorParaRemanentesNegativos)

                ElseIf SistemaPreferencias.EmpresaSeleccionada.EsDiaNoLaborable(unApunte.FechaApunte) Then
                    '' Apunte de Plan NO en Lista Cambiar en dia no laborable
                    ugrRow.Appearance.ForeColor = SistemaPreferencias.UsuarioConectado.ColorParaLosDiasNoLaborables
                    ugrRow.Cells.Item(COL_Importe).Appearance.ForeColor = IIf(importe > 0, SistemaPreferencias.UsuarioConectado.ColorParaLosDiasNoLaborables, SistemaPreferencias.UsuarioConectado.ColorParaRemanentesNegativos)

                Else
                    '' Apunte de Plan NO en Lista Cambiar
                    ugrRow.Appearance.ForeColor = Color.White
                    ugrRow.Cells.Item(COL_Importe).Appearance.ForeColor = IIf(importe > 0, Color.White, SistemaPreferencias.UsuarioConectado.ColorParaRemanentesNegativos)

                End If


                ' The screen counts as dirty only while some edit remains. If every edit is
                ' undone, it returns to not dirty.
                Me.ForceIsDirty = (Me._dicApunteCambiar.Count > 0)
            End If
            ' Disposed whether or not the result was OK.
            ufrmPlanificacionApunteEditar.Dispose()
        End If

    End Sub

#End Region

#Region "Validar, Cancelar y Aceptar"

    ''' <summary>
    ''' No checks are needed, since every edit was already validated in the edit dialog. This always
    ''' returns True.
    ''' </summary>
    Protected Overrides Function Validar() As Boolean
        Dim bRtn As Boolean = True
        bRtn = True

        Return bRtn
    End Function

    ''' <summary>
    ''' Nothing is saved here. Accepting always succeeds, and the changes stay available through
    ''' ApunteCambiar.
    ''' </summary>
    Protected Overrides Function Aceptar() As Boolean
        Dim bRtn As Boolean = True
        bRtn = True

        Return bRtn
    End Function

#End Region

End Class
