' Builds, fills and positions the selection in the two treasury grids: a weekly grid whose rows
' carry FechaInicialUltimo tags, and a daily grid whose rows carry TesoreriaDia tags.
' InicializarGridColumsDia binds a fresh UltraDataSource to _grdDia and defines its eight columns.
' It must run before ActualizarDataDelGridDia, which casts that data source back and refills it
' from the current period's days. The two SelecionarActualFecha helpers activate the row whose tag
' date equals a stored field. DrawNroImageSemanal renders a two-line caption bitmap. Both the
' column setup and the refill raise IsLoading for their duration and clear it at the end.
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports SD.LLBLGen.Pro.ORMSupportClasses

Imports GTAyudaDeIconos
Imports RalvoNia
Imports MitaVo.MitaVo

Imports CysaTo
Imports CysaTo.EntityClasses
Imports GTAccesoCapaDatosSoporte
Imports AlroVio
Imports MimeNix
Imports ElviLin
Imports CysaTo.HelperClasses
Imports DorraVik

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinSchedule
Imports Infragistics.Win.UltraWinDataSource

Partial Public Class ctrlPlugInMiTesoreriaEscritorio

    Inherits ctrlPlugInBase

#Region " Declaraciones var Controles "

#End Region

#Region " Declaraciones var Uso Interno "

#End Region

#Region " MiniMétodos "

    ''' <summary>
    ''' Scans the weekly rows in display order, activates the first whose tag's FechaInicial equals
    ''' _dtActualSelecionadaSemana, repaints and stops; if none match, the active row is left as it
    ''' was. Each row's Tag must hold a FechaInicialUltimo for the cast to succeed.
    ''' </summary>
    Private Sub SelecionarActualFechaGridSemanal()

        'Se buscar la posición para la celda seleccionada por defecto.
        Dim gRow As UltraGridRow = Nothing

        For Each gRow In _grdSemanal.Rows
            ' Plain Date equality, so the time of day must match as well as the calendar day.
            If CType(gRow.Tag, FechaInicialUltimo).FechaInicial = _dtActualSelecionadaSemana Then
                _grdSemanal.ActiveRow = gRow
                _grdSemanal.Refresh()

                Exit Sub

            End If
        Next

    End Sub

    ''' <summary>
    ''' Returns a new 72x29 bitmap with strTexto1 in bold centred at the top and strTexto2 in 8.25
    ''' pt regular centred at the bottom. The background is flat when bHighlight is False and a
    ''' vertical gradient when it is True. The bitmap is not disposed here, so the caller keeps it.
    ''' </summary>
    Private Function DrawNroImageSemanal(ByVal strTexto1 As String, ByVal strTexto2 As String, _
                                         ByVal bHighlight As Boolean) As Drawing.Bitmap

        Dim bmpReturn As New Drawing.Bitmap(72, 29)
        Dim g As Graphics = System.Drawing.Graphics.FromImage(bmpReturn)
        Dim strFormat As StringFormat = Nothing
        Dim FondoCelda As Drawing2D.LinearGradientBrush = Nothing

        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        ' Both gradient stops are the same colour here, so the non-highlighted cell is a solid
        ' fill.
        If Not bHighlight Then

            ' The rectangle starts at x = -5 and is 82 px wide, 5 px beyond each side, so the fill
            ' reaches every edge. A vertical gradient depends only on the 29 px height.
            FondoCelda = New Drawing2D.LinearGradientBrush( _
                                New RectangleF(-5, 0, bmpReturn.Width + 10, bmpReturn.Height), _
                                Drawing.Color.FromArgb(225, 229, 223), Drawing.Color.FromArgb(225, 229, 223), _
                                Drawing2D.LinearGradientMode.Vertical)

        Else

            ' Highlighted cells shade from (209,211,209) at the top to (195,197,209) at the
            ' bottom.
            FondoCelda = New Drawing2D.LinearGradientBrush( _
                                New RectangleF(-5, 0, bmpReturn.Width + 10, bmpReturn.Height), _
                                Drawing.Color.FromArgb(209, 211, 209), Drawing.Color.FromArgb(195, 197, 209), _
                                Drawing2D.LinearGradientMode.Vertical)

        End If
        ' Fills the brush's own rectangle; the parts outside the 72x29 bitmap are clipped.
        g.FillRectangle(FondoCelda, FondoCelda.Rectangle)
        FondoCelda.Dispose()

        strFormat = New StringFormat
        strFormat.Alignment = StringAlignment.Center
        strFormat.LineAlignment = StringAlignment.Near
        ' Takes the family and size of FuenteCamposTitulos but forces bold, whatever style the
        ' schema font has.
        Using fntTexto1 As New System.Drawing.Font(ColorYFuenteSchemaAntes.FuenteCamposTitulos.FontFamily, ColorYFuenteSchemaAntes.FuenteCamposTitulos.Size, _
                                    FontStyle.Bold, GraphicsUnit.Point)
            ' The layout box is 30 px tall starting at y = -1. Near alignment pins this line to
            ' the top, and the second line uses the same box with Far alignment, so tall fonts can
            ' make the two overlap.
            g.DrawString(strTexto1, _
                fntTexto1, ColorYFuenteSchemaAntes.FuentePantallasCabeceraPincel, _
                New RectangleF(-5, -1, bmpReturn.Width + 10, bmpReturn.Height + 1), strFormat)
        End Using
        strFormat.Dispose()

        strFormat = New StringFormat
        strFormat.Alignment = StringAlignment.Center
        strFormat.LineAlignment = StringAlignment.Far
        ' The second line always uses 8.25 pt, independent of the schema font size.
        Using fntTexto2 As New System.Drawing.Font(ColorYFuenteSchemaAntes.FuenteCamposTitulos.FontFamily, _
                                    8.25F, _
                        FontStyle.Regular, GraphicsUnit.Point)
            g.DrawString(strTexto2, _
                fntTexto2, _
                            ColorYFuenteSchemaAntes.FuentePantallasCabeceraPincel, _
                New RectangleF(-5, -1, bmpReturn.Width + 10, bmpReturn.Height + 1), strFormat)
        End Using
        strFormat.Dispose()
        ' Only the Graphics is released; the bitmap it drew on is returned intact.
        g.Dispose()

        Return bmpReturn

    End Function

    ''' <summary>
    ''' Recreates the day grid's layout. A new UltraDataSource is bound, its band gets eight typed
    ''' columns, and matching layout columns are configured in band 0 by the same keys. Every column
    ''' except the day column is registered with a new column selector.
    ''' </summary>
    Private Sub InicializarGridColumsDia()

        Dim UltraGridBand As UltraGridBand = _grdDia.DisplayLayout.Bands(0)
        Dim ugCol As UltraGridColumn = Nothing

        Dim D As UltraDataSource = Nothing

        IsLoading = True

        ' The previous selector is cleared before being replaced, so _selectorColumnaDia must
        ' already hold an instance on the first call.
        _selectorColumnaDia.Clear()
        _selectorColumnaDia = New SelectorColumna(_grdDia)

        D = New UltraDataSource()
        _grdDia.DataSource = D

        ' Init is begun on the grid and then the source, and ended in reverse order at the end, so
        ' the columns are applied together.
        CType(_grdDia, ISupportInitialize).BeginInit()
        CType(D, ISupportInitialize).BeginInit()

        ' The order of these eight columns matches indexes 0 to 7 of the objValue array passed to
        ' Rows.Add. The amount columns are String because they receive preformatted money text.
        D.Band.Columns.Add(COLDI_NombreDia, GetType(System.Drawing.Bitmap))
        D.Band.Columns.Add(COLDI_CobrosDiarios, GetType(String))
        D.Band.Columns.Add(COLDI_PagosDiarios, GetType(String))
        D.Band.Columns.Add(COLDI_TotalDiario, GetType(String))
        D.Band.Columns.Add(COLDI_Banco, GetType(String))
        D.Band.Columns.Add(COLDI_Caja, GetType(String))
        D.Band.Columns.Add(COLDI_Remanente, GetType(String))
        D.Band.Columns.Add(COLDI_Notificacion, GetType(System.Drawing.Bitmap))

        '------------------------
        'Columna 01 "Día" 
        '------------------------
        ugCol = New UltraGridColumn(COLDI_NombreDia)
        ugCol.CellAppearance.ImageHAlign = HAlign.Center

        ugCol.Header.VisiblePosition = 0
        ugCol.Header.Appearance.TextHAlign = HAlign.Center
        ugCol.Header.Caption = String.Empty
        ugCol.Header.Appearance.ImageAlpha = Infragistics.Win.Alpha.Transparent
        ugCol.CellAppearance.ImageAlpha = Infragistics.Win.Alpha.Transparent
        ' Width, MinWidth and MaxWidth are all 80 with LockedWidth set, which pins the column
        ' width.
        ugCol.LockedWidth = True
        ugCol.Width = 80
        ugCol.MaxWidth = 80
        ugCol.MinWidth = 80

        ugCol.SortIndicator = SortIndicator.Ascending
        ' Adding a layout column whose key equals a data source column binds the two.
        UltraGridBand.Columns.AddRange(New Object() {ugCol})

        '------------------------
        'Columna 02 "Cobros" 
        '------------------------
        ugCol = New UltraGridColumn(COLDI_CobrosDiarios)
        ugCol.Header.VisiblePosition = 1
        ugCol.Header.Appearance.TextHAlign = HAlign.Right
        ugCol.CellAppearance.TextHAlign = HAlign.Right
        ugCol.Width = 100
        ugCol.MinWidth = 20
        ugCol.SortIndicator = SortIndicator.Ascending

        UltraGridBand.Columns.AddRange(New Object() {ugCol})

        ' Registered with an empty second argument. The day column above is never added to the
        ' selector.
        _selectorColumnaDia.AddGridColumnToSelector(ugCol.Key, String.Empty)

        '------------------------
        'Columna 03 "Pagos" 
        '------------------------
        ugCol = New UltraGridColumn(COLDI_PagosDiarios)
        ugCol.Header.VisiblePosition = 2
        ugCol.Header.Appearance.TextHAlign = HAlign.Right
        ugCol.CellAppearance.TextHAlign = HAlign.Right
        ugCol.Width = 100
        ugCol.MinWidth = 20
        ugCol.SortIndicator = SortIndicator.Ascending

        UltraGridBand.Columns.AddRange(New Object() {ugCol})

        _selectorColumnaDia.AddGridColumnToSelector(ugCol.Key, String.Empty)

        '--------------------------
        'Columna 04 "Total Día" 
        '---------------------------
        ugCol = New UltraGridColumn(COLDI_TotalDiario)
        ugCol.Header.VisiblePosition = 3
        ugCol.Header.Appearance.TextHAlign = HAlign.Right
        ugCol.CellAppearance.TextHAlign = HAlign.Right
        ugCol.Width = 100
        ugCol.MinWidth = 20
        ugCol.SortIndicator = SortIndicator.Ascending

        UltraGridBand.Columns.AddRange(New Object() {ugCol})

        _selectorColumnaDia.AddGridColumnToSelector(ugCol.Key, String.Empty)

        '----------------------------
        'Columna 05 "Banco" 
        '----------------------------
        ugCol = New UltraGridColumn(COLDI_Banco)
        ' Banco, Caja and Remanente align both an image and text to the right. The refill puts the
        ' details icon in these cells only for days on or after the opening balance date.
        ugCol.Header.VisiblePosition = 4
        ugCol.Header.Appearance.TextHAlign = HAlign.Right
        ugCol.Header.Appearance.TextVAlign = VAlign.Middle
        ugCol.CellAppearance.ImageAlpha = Infragistics.Win.Alpha.Transparent
        ugCol.CellAppearance.ImageHAlign = HAlign.Right
        ugCol.CellAppearance.ImageVAlign = VAlign.Middle
        ugCol.CellAppearance.TextHAlign = HAlign.Right
        ugCol.CellAppearance.TextVAlign = VAlign.Middle
        ugCol.Width = 100
        ugCol.MinWidth = 20
        ugCol.SortIndicator = SortIndicator.Ascending

        UltraGridBand.Columns.AddRange(New Object() {ugCol})

        _selectorColumnaDia.AddGridColumnToSelector(ugCol.Key, String.Empty)

        '----------------------------
        'Columna 06 "Caja" 
        '----------------------------
        ugCol = New UltraGridColumn(COLDI_Caja)
        ugCol.Header.VisiblePosition = 5
        ugCol.Header.Appearance.TextHAlign = HAlign.Right
        ugCol.Header.Appearance.TextVAlign = VAlign.Middle
        ugCol.CellAppearance.ImageAlpha = Infragistics.Win.Alpha.Transparent
        ugCol.CellAppearance.ImageHAlign = HAlign.Right
        ugCol.CellAppearance.ImageVAlign = VAlign.Middle
        ugCol.CellAppearance.TextHAlign = HAlign.Right
        ugCol.CellAppearance.TextVAlign = VAlign.Middle
        ugCol.Width = 100
        ugCol.MinWidth = 20
        ugCol.SortIndicator = SortIndicator.Ascending

        UltraGridBand.Columns.AddRange(New Object() {ugCol})

        _selectorColumnaDia.AddGridColumnToSelector(ugCol.Key, String.Empty)

        '----------------------------
        'Columna 07 "Remanente" 
        '----------------------------
        ugCol = New UltraGridColumn(COLDI_Remanente)
        ugCol.Header.VisiblePosition = 6
        ugCol.Header.Appearance.TextHAlign = HAlign.Right
        ugCol.Header.Appearance.TextVAlign = VAlign.Middle
        ugCol.CellAppearance.ImageAlpha = Infragistics.Win.Alpha.Transparent
        ugCol.CellAppearance.ImageHAlign = HAlign.Right
        ugCol.CellAppearance.ImageVAlign = VAlign.Middle
        ugCol.CellAppearance.TextHAlign = HAlign.Right
        ugCol.CellAppearance.TextVAlign = VAlign.Middle
        ugCol.Width = 100
        ugCol.MinWidth = 20
        ugCol.SortIndicator = SortIndicator.Ascending

        UltraGridBand.Columns.AddRange(New Object() {ugCol})

        _selectorColumnaDia.AddGridColumnToSelector(ugCol.Key, String.Empty)

        '-------------------------------
        ' Columna 08 "Notificaciones"
        '-------------------------------
        ugCol = New UltraGridColumn(COLDI_Notificacion)
        ugCol.CellAppearance.ImageHAlign = HAlign.Center
        ugCol.Header.Appearance.ImageHAlign = HAlign.Center
        ugCol.Header.Appearance.Image = Nothing
        ugCol.Header.Appearance.ImageAlpha = Infragistics.Win.Alpha.Transparent
        ugCol.CellAppearance.ImageAlpha = Infragistics.Win.Alpha.Transparent
        ugCol.Header.VisiblePosition = 7
        ' Locked at 35 px, this column holds the notification icon chosen per day from its
        ' notification count.
        ugCol.LockedWidth = True
        ugCol.Width = 35
        ugCol.MaxWidth = 35
        ugCol.MinWidth = 35
        ugCol.SortIndicator = SortIndicator.Ascending

        UltraGridBand.Columns.AddRange(New Object() {ugCol})

        _selectorColumnaDia.AddGridColumnToSelector(ugCol.Key, String.Empty)

        CType(D, ISupportInitialize).EndInit()
        CType(_grdDia, ISupportInitialize).EndInit()

        IsLoading = False

    End Sub

    ''' <summary>
    ''' Empties the day grid and adds one row per entry of SistemaPreferencias.ActualPeriodo.Dias,
    ''' in that order. Afterwards it activates the row whose TesoreriaDia.Fecha equals
    ''' dtActivoItemFecha, or the first row when none match.
    ''' </summary>
    Private Sub ActualizarDataDelGridDia(ByVal bEvitarReseleccionarActivo As Boolean, _
                            Optional ByVal dtActivoItemFecha As Date = Nothing)

        Dim objRowAreseleccionar As UltraGridRow = Nothing
        Dim objTesoreriaDia As TesoreriaDia = Nothing
        ' Indexes 1 to 6 keep the raw amounts matching objValue 1 to 6, so their sign can pick the
        ' text colour after formatting.
        Dim dblTesoreria(6) As Double
        ' Reused for every day; all eight slots are reassigned in both branches before each
        ' Rows.Add.
        Dim objValue(7) As Object
        Dim objEmpresaSeleccionada As EmpresaSeleccionada = Nothing
        Dim iCantidadDeNotificacionesPorDia As Integer = -1
        Dim ugRow As UltraGridRow = Nothing
        Dim objUsuario As UsuarioEntity = Nothing
        Dim objUsuarioConectado As UsuarioConectado = Nothing

        Dim imgActivoDia As System.Drawing.Bitmap = Nothing

        IsLoading = True

        If bEvitarReseleccionarActivo Then
            ' A date left at its default (year 1) counts as "not given" through the year < 2000
            ' test. In that case, with this flag set, the current active row's date is kept so
            ' that row can be re-activated after the rebuild. The active row's Tag must be a
            ' TesoreriaDia.
            If Not _grdDia.ActiveRow Is Nothing And dtActivoItemFecha.Year < 2000 Then
                dtActivoItemFecha = CType(_grdDia.ActiveRow.Tag, TesoreriaDia).Fecha

            End If

        End If

        objEmpresaSeleccionada = SistemaPreferencias.EmpresaSeleccionada
        objUsuarioConectado = SistemaPreferencias.UsuarioConectado
        objUsuario = SistemaPreferencias.UsuarioConectado.Usuario
        ' One icon, sized to the user's row height, is shared by the Banco, Caja and Remanente
        ' cells of every active day.
        imgActivoDia = IconoParaGrid.ObtenerBaseIconoParaVisualizarDetalles(SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)

        '--------------------------------------------------------------------------------
        _grdDia.BeginUpdate()
        ' Clearing inside BeginUpdate means the grid repaints once, at EndUpdate, instead of per
        ' row.
        CType(_grdDia.DataSource, UltraDataSource).Rows.Clear()

        For Each objTesoreriaDia In SistemaPreferencias.ActualPeriodo.Dias

            objValue(0) = Nothing

            ' Days before the company's FechaSaldoInicial show "-" in all six amount cells, with
            ' no notification icon and black text. A day equal to that date is already treated as
            ' active.
            If objTesoreriaDia.Fecha >= objEmpresaSeleccionada.FechaSaldoInicial Then
                dblTesoreria(1) = objTesoreriaDia.Cobro
                objValue(1) = PresentacionNumeros.GetDoubleAsMoneyString(dblTesoreria(1))

                dblTesoreria(2) = objTesoreriaDia.Pago
                objValue(2) = PresentacionNumeros.GetDoubleAsMoneyString(dblTesoreria(2))

                dblTesoreria(3) = objTesoreriaDia.DiaTotal
                objValue(3) = PresentacionNumeros.GetDoubleAsMoneyString(dblTesoreria(3))

                dblTesoreria(4) = objTesoreriaDia.Banco
                objValue(4) = PresentacionNumeros.GetDoubleAsMoneyString(dblTesoreria(4))

                dblTesoreria(5) = objTesoreriaDia.Caja
                objValue(5) = PresentacionNumeros.GetDoubleAsMoneyString(dblTesoreria(5))

                dblTesoreria(6) = objTesoreriaDia.Remanente
                objValue(6) = PresentacionNumeros.GetDoubleAsMoneyString(dblTesoreria(6))

                iCantidadDeNotificacionesPorDia = objTesoreriaDia.NroNotificaciones()
                ' The count chooses the icon; it is also kept on the cell's Tag below, and forced
                ' to 0 for days before the opening date.
                objValue(7) = IconoParaGrid.ObtenerIconoParaNotificacionSimbol(iCantidadDeNotificacionesPorDia, SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)

            Else
                objValue(1) = "-"
                objValue(2) = "-"
                objValue(3) = "-"
                objValue(4) = "-"
                objValue(5) = "-"
                objValue(6) = "-"
                objValue(7) = Nothing
                iCantidadDeNotificacionesPorDia = 0

            End If

            CType(_grdDia.DataSource, UltraDataSource).Rows.Add(objValue)

            ' The row just added is taken to be the last row of the grid.
            ugRow = _grdDia.Rows(_grdDia.Rows.Count - 1)
            ' The TesoreriaDia stored here is what SelecionarActualFechaGridDia and the
            ' reselection at the top of this method read back.
            ugRow.Tag = objTesoreriaDia
            ugRow.Cells(COLDI_Notificacion).Tag = iCantidadDeNotificacionesPorDia

            If objTesoreriaDia.Fecha >= objEmpresaSeleccionada.FechaSaldoInicial Then
                ugRow.Cells(COLDI_Banco).Appearance.Image = imgActivoDia
                ugRow.Cells(COLDI_Caja).Appearance.Image = imgActivoDia
                ugRow.Cells(COLDI_Remanente).Appearance.Image = imgActivoDia

            End If

            If objTesoreriaDia.Fecha >= objEmpresaSeleccionada.FechaSaldoInicial Then
                ' Only negative values use the user's ColorParaRemanentesNegativos; zero and
                ' positive values stay black. For example, a Pago of -150 is coloured and a Pago
                ' of 0 is black.
                ugRow.Cells(COLDI_CobrosDiarios).Appearance.ForeColor = IIf(dblTesoreria(1) >= 0, Color.Black, objUsuarioConectado.ColorParaRemanentesNegativos)
                ugRow.Cells(COLDI_PagosDiarios).Appearance.ForeColor = IIf(dblTesoreria(2) >= 0, Color.Black, objUsuarioConectado.ColorParaRemanentesNegativos)
                ugRow.Cells(COLDI_TotalDiario).Appearance.ForeColor = IIf(dblTesoreria(3) >= 0, Color.Black, objUsuarioConectado.ColorParaRemanentesNegativos)
                ugRow.Cells(COLDI_Banco).Appearance.ForeColor = IIf(dblTesoreria(4) >= 0, Color.Black, objUsuarioConectado.ColorParaRemanentesNegativos)
                ugRow.Cells(COLDI_Caja).Appearance.ForeColor = IIf(dblTesoreria(5) >= 0, Color.Black, objUsuarioConectado.ColorParaRemanentesNegativos)
                ugRow.Cells(COLDI_Remanente).Appearance.ForeColor = IIf(dblTesoreria(6) >= 0, Color.Black, objUsuarioConectado.ColorParaRemanentesNegativos)

            Else
                ugRow.Cells(COLDI_CobrosDiarios).Appearance.ForeColor = Color.Black
                ugRow.Cells(COLDI_PagosDiarios).Appearance.ForeColor = Color.Black
                ugRow.Cells(COLDI_TotalDiario).Appearance.ForeColor = Color.Black
                ugRow.Cells(COLDI_Banco).Appearance.ForeColor = Color.Black
                ugRow.Cells(COLDI_Caja).Appearance.ForeColor = Color.Black
                ugRow.Cells(COLDI_Remanente).Appearance.ForeColor = Color.Black

            End If

            ' Exact Date comparison. If several days matched, the last one would win, because
            ' later matches overwrite earlier ones.
            If objTesoreriaDia.Fecha = dtActivoItemFecha Then
                objRowAreseleccionar = ugRow

            End If

        Next

        _grdDia.EndUpdate()
        '--------------------------------------------------------------------------------

        If Not objRowAreseleccionar Is Nothing Then
            ' Activation happens after EndUpdate, once all rows exist. An empty period leaves no
            ' active row.
            _grdDia.ActiveRow = objRowAreseleccionar

        ElseIf _grdDia.Rows.Count > 0 Then
            _grdDia.ActiveRow = _grdDia.Rows(0)

        End If

        IsLoading = False

    End Sub

    ''' <summary>
    ''' Same search as the weekly version, but compares each row's TesoreriaDia.Fecha with
    ''' _dtActualSelecionadaDia. If no row matches, the active row is left unchanged.
    ''' </summary>
    Private Sub SelecionarActualFechaGridDia()

        'Se buscar la posición para la celda seleccionada por defecto.
        Dim gRow As UltraGridRow = Nothing

        For Each gRow In _grdDia.Rows
            If CType(gRow.Tag, TesoreriaDia).Fecha = _dtActualSelecionadaDia Then
                _grdDia.ActiveRow = gRow
                _grdDia.Refresh()

                Exit Sub

            End If
        Next

    End Sub

#End Region

End Class
