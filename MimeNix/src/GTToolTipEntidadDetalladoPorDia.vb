' Shows a tooltip that lists the selected company's bank and/or cash entities with their remaining
' balance at a given date, under a title and above a total line. MostrarToolTip drives everything:
' on its first call it builds the grid, its columns and its handlers. On every call it reloads the
' rows, refreshes headers and widths, and resizes the tooltip to the row count before the base
' class positions and shows it. The mode and date set by MostrarToolTip are read by the data load
' and the title, and the total built by the data load is printed by the sizing step, so that order
' must be kept. Row activation recolors cells from numeric values kept in cell tags.
Imports Infragistics.Win.UltraWinGrid
Imports DorraVik
Imports RalvoNia
Imports AlroVio
Imports MitaVo
Imports GTAyudaDeIconos
Imports CysaTo
Imports GTAccesoCapaDatosSoporte
Imports System.Linq.Enumerable
Public Class GTToolTipEntidadDetalladoPorDia
    Inherits GTToolTipBase

#Region "Propiedades..."

    Private WithEvents _grdEntidades As UltraGrid = Nothing

    ''' <summary>
    ''' These keys are shared by the data-source columns, the grid layout columns and every cell
    ''' lookup, so a change must be made in all three places.
    ''' </summary>
    Private Const COL_SimboloEntidad As String = "colSimboloEntidad"
    Private Const COL_NombreEntidad As String = "colNombreEntidad"
    Private Const COL_Remanente As String = "colTDTipoApunte"


    ''' <summary>
    ''' Chooses which entities are loaded and how the title reads; Ambos, and therefore Remanente,
    ''' loads the entities without a type filter.
    ''' </summary>
    Public Enum enModoToolTip
        Banco = 1
        Caja = 2
        Ambos = 3
        ''' <summary>
        ''' The remaining balance (column Remanente) covers bank and cash: the same list as Ambos.
        ''' </summary>
        Remanente = Ambos
    End Enum

    'NOTA: No son Readonly su valor tienen que poder cambiar
    Dim _modoToolTip As enModoToolTip = enModoToolTip.Ambos

    ''' <summary>
    ''' Date of the balances; it also decides whether inactive entities are included and appears in
    ''' the title.
    ''' </summary>
    Dim _dtFechaAlDia As Date = Nothing
    ''' <summary>
    ''' Sum of all loaded balances, rebuilt by ActualizarDataDelGrid and printed by
    ''' LlevarControleTamano.
    ''' </summary>
    Dim _dTotal As Double = 0#
    ''' <summary>
    ''' Row last highlighted by _gridBeforeRowActivate, kept so its colors can be restored when
    ''' another row activates; it is cleared on each show because the rows are rebuilt.
    ''' </summary>
    Dim _rowUltimoActivo As UltraGridRow = Nothing

#End Region

    Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

#Region "Inicializar las cosas litas para empezar un programa"

    Private Sub InicializarPantalla()


        ' Turns on the close area that the base painter draws and the base mouse handlers test.
        PermiteCerrar = True

        _grdEntidades = GridSkinPantalla.GridSkinNormal(Me.Controls, "grdEntidades", 0, True)

        Dim colorRemanente As Color
        _grdEntidades.DisplayLayout.Bands(0).Override.ActiveRowAppearance.ForeColor = colorRemanente

        ' The grid is not anchored because LlevarControleTamano sets its bounds by hand on each
        ' show.
        _grdEntidades.Anchor = AnchorStyles.None


    End Sub

    Private Sub InicializarEventosDePantalla()

        'Esta pantalla se debe cerrar cuando el Usuario presione el Escape (en cualquier Control de la pantalla)
        AddHandler Me.PreviewKeyDown, AddressOf _PreviewKeyDown
        AddHandler _grdEntidades.PreviewKeyDown, AddressOf _PreviewKeyDown
        ' Row activation drives the highlight colors; see _gridBeforeRowActivate.
        AddHandler _grdEntidades.BeforeRowActivate, AddressOf _gridBeforeRowActivate

    End Sub


    Private Sub InicializarCamposTitulos()

    End Sub

    Private Sub InicializarControles()

        InicializarVarias()
        InicializarGrid()

    End Sub
#End Region

    Private Sub InicializarVarias()

    End Sub

#Region "Inicializar Grids"

    Private Sub InicializarGrid()

        InicializarGridColumnas()
        LlevarTexto()

    End Sub

    Private Sub InicializarGridColumnas()

        Dim band As UltraGridBand = _grdEntidades.DisplayLayout.Bands(0)

        ' Crear el DataSource
        Dim ultraDS As New Infragistics.Win.UltraWinDataSource.UltraDataSource
        ' The data source defines the column types, and the layout columns added below under the
        ' same keys carry the visual settings.
        _grdEntidades.DataSource = ultraDS
        _grdEntidades.BeginInit()
        ultraDS.BeginInit()

        ' Crear las columnas
        ultraDS.Band.Columns.Add(COL_SimboloEntidad, GetType(System.Drawing.Bitmap))
        ultraDS.Band.Columns.Add(COL_NombreEntidad, GetType(String))
        ' The balance is stored as formatted text, so numeric ordering comes from the Double in
        ' the cell tag and the SortParaDoubleTag comparer that is set during loading.
        ultraDS.Band.Columns.Add(COL_Remanente, GetType(String))

        Dim column As UltraGridColumn

        ' COL_SimboloEntidad
        '*********************************
        column = New UltraGridColumn(COL_SimboloEntidad)
        column.CellAppearance.ImageHAlign = Infragistics.Win.HAlign.Center
        column.Header.Appearance.ImageHAlign = Infragistics.Win.HAlign.Center
        column.Header.Appearance.Image = IconoParaGrid.ObtenerIconoParaEntidadCabacera(SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)
        column.Header.Appearance.ImageAlpha = Infragistics.Win.Alpha.Transparent
        column.CellAppearance.ImageAlpha = Infragistics.Win.Alpha.Transparent
        column.Header.VisiblePosition = 0
        column.LockedWidth = True
        ' The symbol column is locked to a square the size of the header height.
        column.Width = SchemaFuente.GridAlturaCabecera
        column.MinWidth = SchemaFuente.GridAlturaCabecera
        column.MaxWidth = SchemaFuente.GridAlturaCabecera
        column.SortIndicator = SortIndicator.None
        band.Columns.AddRange(New Object() {column})

        ' COL_NombreEntidad
        '*********************************
        column = New UltraGridColumn(COL_NombreEntidad)
        column.Header.VisiblePosition = 1
        column.Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        column.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        column.Width = 170
        column.MinWidth = 20
        column.SortIndicator = SortIndicator.None
        band.Columns.AddRange(New Object() {column})

        ' COL_Remanente
        '*********************************
        column = New UltraGridColumn(COL_Remanente)
        column.Header.VisiblePosition = 2
        column.Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        column.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
        column.Width = 100
        column.MinWidth = 20
        column.SortIndicator = SortIndicator.None
        band.Columns.AddRange(New Object() {column})

        ultraDS.EndInit()
        _grdEntidades.EndInit()

    End Sub

    Private Sub LlevarTexto()

        With _grdEntidades

            '###############
            ' TituloColumnas
            '###############

            ' COL_SimboloEntidad
            '*********************************
            With .DisplayLayout.Bands(0).Columns(COL_SimboloEntidad).Header
                ' The symbol column shows only the header icon, and its meaning is given in the
                ' header tooltip.
                .Caption = String.Empty
                .ToolTipText = SoporteDeIdiomas.TomarTexto(35411) ' "Tipo de Entidad"
            End With

            ' COL_NombreEntidad
            '*********************************
            With .DisplayLayout.Bands(0).Columns(COL_NombreEntidad).Header
                .Caption = SoporteDeIdiomas.TomarTexto(12015) ' "Entidad"
                .ToolTipText = SoporteDeIdiomas.TomarTexto(35413) '"Nombre de la Entidad"
            End With


            ' COL_Remanente
            '*********************************
            With .DisplayLayout.Bands(0).Columns(COL_Remanente).Header
                .Caption = SoporteDeIdiomas.TomarTexto(12030) ' "Remanente"
                .ToolTipText = SoporteDeIdiomas.TomarTexto(35414) ' "Remanente al Final del Día"
            End With

        End With

    End Sub

    Private Sub LlevarEstiloTexto()

        Dim column As UltraGridColumn = Nothing

        Dim width As Integer
        Dim grdEntidades_Row As UltraGridRow = Nothing

        width = -1

        ' Row height is applied first, and then the symbol column width and header icon are
        ' matched to the current height settings.
        GridSkinBase.LlevarGridAltura(_grdEntidades)

        width = SchemaFuente.GridAlturaCabecera

        ' COL_SimboloEntidad
        '*********************************
        column = _grdEntidades.DisplayLayout.Bands(0).Columns(COL_SimboloEntidad)
        ' Both branches leave minimum, maximum and width all equal to the header height; only the
        ' order of setting the bounds depends on whether the column is currently wider.
        If column.Width > width Then
            column.MinWidth = width
            column.MaxWidth = width
            column.Width = width
        Else
            column.MaxWidth = width
            column.MinWidth = width
            column.Width = width
        End If
        column.Header.Appearance.Image = IconoParaGrid.ObtenerIconoParaEntidadCabacera(SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)

    End Sub

#End Region

#Region "Actualizar..."

    Private Sub ActualizarDataDelGrid()

        Dim empresa As EntityClasses.EmpresaEntity = Nothing

        Dim sDatos(2) As Object

        Dim entidadPorFecha As SoporteEntidades.EntidadPorFecha = Nothing
        Dim listEntidadPorFecha As List(Of SoporteEntidades.EntidadPorFecha) = Nothing

        Dim bMostrarEntidadesInActivas As Boolean = False

        Dim iSimboloSortTag As Integer = -1

        Dim grd_Row As UltraGridRow = Nothing


        empresa = AlroVio.SistemaPreferencias.EmpresaSeleccionada.Empresa

        _grdEntidades.BeginUpdate()

        ' All rows are dropped and rebuilt on each call, and the comparers are assigned before the
        ' rows are added.
        CType(_grdEntidades.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Clear()

        _grdEntidades.DisplayLayout.Bands(0).Columns(COL_SimboloEntidad).SortComparer = New SortParaIntegerTag
        _grdEntidades.DisplayLayout.Bands(0).Columns(COL_Remanente).SortComparer = New SortParaDoubleTag


        ' Inactive entities are included for dates up to the start of today, or for any date when
        ' the company's parameter for future inactive entities is set.
        If _dtFechaAlDia <= CalendarioInfo.ObtenerPrimerDelDia(Date.Today) Or _
            SistemaPreferencias.EmpresaSeleccionada.ParametroEntidadesInactivasFuturo Then

            bMostrarEntidadesInActivas = True

        Else
            bMostrarEntidadesInActivas = False
        End If

        ' Remanente equals Ambos, so it takes this first branch.
        If _modoToolTip = enModoToolTip.Ambos Then
            listEntidadPorFecha = SoporteEntidades.ObtenerEntidadesPorFecha(empresa.Idempresa, _dtFechaAlDia, bMostrarEntidadesInActivas)
        ElseIf _modoToolTip = enModoToolTip.Banco Then
            listEntidadPorFecha = SoporteEntidades.ObtenerEntidadesPorFecha(empresa.Idempresa, enDBEntidadTipo.eBanco, _dtFechaAlDia, bMostrarEntidadesInActivas)
        ElseIf _modoToolTip = enModoToolTip.Caja Then
            listEntidadPorFecha = SoporteEntidades.ObtenerEntidadesPorFecha(empresa.Idempresa, enDBEntidadTipo.eCaja, _dtFechaAlDia, bMostrarEntidadesInActivas)
        End If

        _dTotal = 0

        With listEntidadPorFecha

            For Each entidadPorFecha In listEntidadPorFecha

                sDatos(0) = IconoParaGrid.ObtenerIconoParaEntidad(CType(entidadPorFecha.IDEntidadTipo, enDBEntidadTipo) _
                                                        , entidadPorFecha.SecuenciaEntidad _
                                                        , entidadPorFecha.EsActivo _
                                                        , SistemaPreferencias.UsuarioConectado.AlturaDeLaFila _
                                                        , 2)

                Select Case entidadPorFecha.IDEntidadTipo
                    Case enDBEntidadTipo.eBanco
                        ' Sort key for the symbol column, which puts every bank below every cash
                        ' entity: bank sequence 3 gives 1003 and cash sequence 1 gives 2001. For
                        ' any other type the variable keeps the previous row's value.
                        iSimboloSortTag = 1000 + entidadPorFecha.SecuenciaEntidad
                    Case enDBEntidadTipo.eCaja
                        iSimboloSortTag = 2000 + entidadPorFecha.SecuenciaEntidad
                End Select

                If entidadPorFecha.EsActivo Then
                    sDatos(1) = entidadPorFecha.NombreEntidad
                Else
                    ' Inactive entities are marked by brackets around the name, e.g. "[Name]".
                    sDatos(1) = "[" & entidadPorFecha.NombreEntidad & "]"
                End If

                sDatos(2) = PresentacionNumeros.GetDoubleAsMoneyString(entidadPorFecha.RemanenteEntidad)

                ' The row is added through the data source and then taken as the grid's last row
                ' so that its tags can be attached.
                CType(_grdEntidades.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Add(sDatos)
                grd_Row = _grdEntidades.Rows(_grdEntidades.Rows.Count - 1)
                ' The row tag holds the source entity, and the symbol and balance cell tags hold
                ' the numeric keys used for sorting and recoloring.
                grd_Row.Tag = entidadPorFecha

                grd_Row.Cells(COL_SimboloEntidad).Tag = iSimboloSortTag

                grd_Row.Cells(COL_NombreEntidad).Tag = entidadPorFecha.NombreEntidad

                grd_Row.Cells(COL_Remanente).Tag = entidadPorFecha.RemanenteEntidad
                ' Negative balances use the user's chosen color and all others use black;
                ' _gridBeforeRowActivate repeats this rule when a row gains or loses the
                ' highlight.
                grd_Row.Cells(COL_Remanente).Appearance.ForeColor = IIf(entidadPorFecha.RemanenteEntidad >= 0, Color.Black, SistemaPreferencias.UsuarioConectado.ColorParaRemanentesNegativos)


                _dTotal += entidadPorFecha.RemanenteEntidad

            Next

        End With
        _grdEntidades.EndUpdate()

        ' Eliminar el Sort ya que puede Haber cambiado la Data
        '*****************************************************
        If _grdEntidades.DisplayLayout.Bands(0).SortedColumns.Count > 0 Then
            Dim col As UltraGridColumn
            Dim si As SortIndicator
            With _grdEntidades.DisplayLayout.Bands(0)
                col = .SortedColumns(0)
                si = .SortedColumns(0).SortIndicator
            End With

            col.SortIndicator = SortIndicator.None
            col.SortIndicator = si
        End If

        If _grdEntidades.Rows.Count > 0 Then
            ' Activating the first row raises BeforeRowActivate, which highlights that row and
            ' records it in _rowUltimoActivo.
            _grdEntidades.ActiveRow = _grdEntidades.Rows(0)
        End If


    End Sub

#End Region

#Region "Llevar Controles tamano color"

    Private Sub LlevarControleTamano()

        Dim BorderHorizontal As Integer = -1
        Dim Alto_Botones As Integer = -1
        Dim iAltoPantalla As Integer = -1
        Dim Alto_Textos As Integer = -1
        Dim iFilaHeigth As Integer = -1
        Dim iCant_Filas As Integer = -1
        Dim iVerticalSeparacionChica As Integer = -1
        Dim FuenteCamposTitulosTamano As Integer
        Dim FuenteCamposTitulos As Font = Nothing
        Dim FuenteCamposTitulos_Bold As Font = Nothing
        Dim sTitulo As String = String.Empty

        BorderHorizontal = SchemaFuente.PantallaBorde
        Alto_Botones = SchemaFuente.BotoneHeight
        Alto_Textos = SchemaFuente.GridAlturaCabecera
        iFilaHeigth = SchemaFuente.GridAlturaCampo
        iVerticalSeparacionChica = SchemaFuente.CampoIncrementoVerticalConCabecera - SchemaFuente.CampoTamano
        FuenteCamposTitulosTamano = SchemaFuente.CamposTitulosFuenteTamano

        FuenteCamposTitulos = SchemaFuente.FuenteCamposTitulos
        FuenteCamposTitulos_Bold = New Font(FuenteCamposTitulos.FontFamily, FuenteCamposTitulos.SizeInPoints, FontStyle.Bold, FuenteCamposTitulos.Unit)

        ' ******************************************************************************************
        '      Llevar el Titulo del ToolTip
        ' ******************************************************************************************

        Select Case _modoToolTip
            Case enModoToolTip.Banco
                sTitulo = SoporteDeIdiomas.TomarTexto(10023) ' "Banco"
            Case enModoToolTip.Caja
                sTitulo = SoporteDeIdiomas.TomarTexto(10024) ' "Caja"
            Case enModoToolTip.Ambos
                sTitulo = SoporteDeIdiomas.TomarTexto(10023) & " & " & SoporteDeIdiomas.TomarTexto(10024) ' "Banco", "Caja"
        End Select
        ' The title is the mode name followed by the short date.
        sTitulo &= " - " & (CalendarioInfo.ObtenerFechaCorto(_dtFechaAlDia))

        ToolTipBackgroundPaint.LlevarTextoLibre(SoporteDeIdiomas.TomarTexto(10040), _
                                                sTitulo, _
                                                New RectangleF(0, (CType(BorderHorizontal * 1.5, Integer) - 5), Width, (FuenteCamposTitulosTamano + 10)), _
                                                StringAlignment.Center, _
                                                FuenteCamposTitulos_Bold, _
                                                Brushes.Black)

        ' ******************************************************************************************
        '      Calcular el Alto
        ' ******************************************************************************************
        iCant_Filas = _grdEntidades.Rows.Count

        ' Calcular el Alto
        iAltoPantalla = 2 + _
                       BorderHorizontal * 1.5 + _
                       (Alto_Textos + iFilaHeigth * iCant_Filas) + _
                       BorderHorizontal * 1.5 + _
                       iVerticalSeparacionChica * 2

        ' No permitir que mida mas de 500 caso contrario empieza a tener problemas y tambien se vera mal
        Do While iAltoPantalla > 500
            ' Rows are removed from the count until the height fits within 500; with the figures
            ' above, 30 rows shrink to 24 for a height of 492. The grid height below uses this
            ' reduced count.
            iCant_Filas -= 1
            iAltoPantalla = 2 + _
                           BorderHorizontal * 1.5 + _
                           (Alto_Textos + iFilaHeigth * iCant_Filas) + _
                           BorderHorizontal * 1.5 + _
                           iVerticalSeparacionChica * 2
        Loop
        Height = iAltoPantalla


        ' ******************************************************************************************
        '      Llevar El Grid
        ' ******************************************************************************************
        _grdEntidades.Top = BorderHorizontal * 1.5 + iVerticalSeparacionChica
        _grdEntidades.Left = BorderHorizontal * 1.5
        _grdEntidades.Width = Width - (BorderHorizontal * 3)
        _grdEntidades.Height = (Alto_Textos + iFilaHeigth * iCant_Filas) + 2


        ' ******************************************************************************************
        '      Llevar el Remanente
        ' ******************************************************************************************
        sTitulo = SoporteDeIdiomas.TomarTexto(12029) & ": " & PresentacionNumeros.GetDoubleAsMoneyString(_dTotal)
        ' The total is drawn right-aligned in a strip that overlaps the grid's lower edge and ends
        ' 5 px below the grid bottom plus the separation.
        ToolTipBackgroundPaint.LlevarTextoLibre(SoporteDeIdiomas.TomarTexto(12029), _
                                                sTitulo, _
                                                New RectangleF((CType(BorderHorizontal * 1.5, Integer) + 2), (_grdEntidades.Top + _grdEntidades.Height + iVerticalSeparacionChica - (5 + FuenteCamposTitulosTamano)), (Width - ((CType(BorderHorizontal * 3, Integer) + 4))), (FuenteCamposTitulosTamano + 10)), _
                                                StringAlignment.Far, _
                                                FuenteCamposTitulos_Bold, _
                                                Brushes.Black)

    End Sub

#End Region

#Region "Control de Eventos More of Less o llamadas a la HElp"

    Private Sub _PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)

        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            CerrarToolTip()
        End If

    End Sub

    Private Sub _gridBeforeRowActivate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.RowEventArgs)

        Dim row As UltraGridRow = Nothing
        Dim usuario As UsuarioConectado = Nothing
        usuario = SistemaPreferencias.UsuarioConectado
        ' Any error while recoloring, such as a tag that is not a Double, is swallowed so that
        ' activation still proceeds.
        Try
            ' Returns the previously highlighted row to its normal colors, using the Double kept
            ' in its balance cell tag.
            If _rowUltimoActivo IsNot Nothing Then
                row = _rowUltimoActivo
                row.Cells(COL_NombreEntidad).Appearance.ForeColor = Color.Black
                row.Cells(COL_Remanente).Appearance.ForeColor = IIf(CType(row.Cells(COL_Remanente).Tag, Double) >= 0, Color.Black, usuario.ColorParaRemanentesNegativos)

            End If

            If e.Row IsNot Nothing Then
                row = e.Row
                row.Cells(COL_NombreEntidad).Appearance.ForeColor = Color.White
                ' The new active row gets white text, but a negative balance keeps the user's
                ' negative color.
                row.Cells(COL_Remanente).Appearance.ForeColor = IIf(CType(row.Cells(COL_Remanente).Tag, Double) >= 0, Color.White, usuario.ColorParaRemanentesNegativos)
                _rowUltimoActivo = row
            Else
                _rowUltimoActivo = Nothing
            End If
        Catch
        End Try

    End Sub

#End Region


    Overloads Sub MostrarToolTip(ByVal modoToolTip As enModoToolTip, ByVal dtFechaAlDia As Date, ByVal location As Point)

        _modoToolTip = modoToolTip
        _dtFechaAlDia = dtFechaAlDia
        _rowUltimoActivo = Nothing

        ' The one-time setup detaches the control from its parent and creates the grid, which must
        ' exist before its events are wired and its columns are built.
        If Not EsInitializado Then
            InicializarToolTip()
            InicializarPantalla()

            ' Inicializar los eventos de los controles
            InicializarEventosDePantalla()

            ' Inicializar los controles
            InicializarControles()
            InicializarCamposTitulos()

            ' Set al flag para que no se vuelva a hacer
            EsInitializado = True
        End If

        ' Runs on every call, in this order: data first, because sizing uses the row count and the
        ' total, and the size must be final before the base class offsets the location by Width
        ' and Height.
        ActualizarDataDelGrid()

        LlevarTexto()

        LlevarEstiloTexto()

        LlevarControleTamano()

        ' If the tooltip is already visible, the base call does nothing, although the content
        ' above has already been refreshed.
        MyBase.MostrarToolTip(location)

    End Sub

End Class
