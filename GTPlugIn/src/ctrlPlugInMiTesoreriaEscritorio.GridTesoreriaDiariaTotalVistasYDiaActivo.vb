' Builds and fills a one-row totals grid for the selected day, switches the control among four
' notebook views, and routes changes of the active date coming from the calendar, the scroll bar
' and the view buttons. A view button click sets _actualVista and the button states. ManejarVista
' then sets margins, title and grid visibility, moves the calendar and calls
' ManejarCambiarDiaActivo. That method hands off to a per-view handler, which stores the date in
' _dtActualSelecionadaDia, _dtActualSelecionadaSemana or _dtActualSelecionadaMes and refreshes or
' reselects grids. InicializarGridColumsTesoreriaDiariaTotal must run before
' ActualizarDataDelGridDiarioTotal, because the fill casts the grid's DataSource to
' UltraDataSource and reads Rows(0).
Imports GTPlugIn.ctrlPlugInMiTesoreriaEscritorio
Imports TelsaTra
Imports MimeNix
Imports MitaVo
Imports CysaTo.EntityClasses
Imports GTAccesoCapaDatosSoporte
Imports AlroVio
Imports DorraVik
Imports RalvoNia
Imports Infragistics.Win

Partial Public Class ctrlPlugInMiTesoreriaEscritorio
    Inherits ctrlPlugInBase

    ''' <summary>
    ''' Lays out the totals grid as six columns. Each one is added under the same key to both a
    ''' fresh UltraDataSource band and the grid band, and is registered in the column selector with
    ''' an empty second argument. IsLoading is True while the layout is built and False once EndInit
    ''' has run.
    ''' </summary>
    Private Sub InicializarGridColumsTesoreriaDiariaTotal()
        With _grdTesoreriaDiariaTotal.DisplayLayout.Bands(0)
            Dim columnLocal As Infragistics.Win.UltraWinGrid.UltraGridColumn
            Dim dataSourceLocal As Infragistics.Win.UltraWinDataSource.UltraDataSource

            IsLoading = True
            ' Clear is called on the existing selector before the field is replaced, so the field
            ' must already hold a selector the first time this runs.
            _selectorColumnaTesoreriaDiariaTotal.Clear()
            _selectorColumnaTesoreriaDiariaTotal = New RalvoNia.SelectorColumna(_grdTesoreriaDiariaTotal)

            ' A new data source is created and attached on every call, so any rows bound earlier
            ' are dropped along with the old source.
            dataSourceLocal = New Infragistics.Win.UltraWinDataSource.UltraDataSource
            _grdTesoreriaDiariaTotal.DataSource = dataSourceLocal

            ' BeginInit on the grid and the source brackets all column setup. The matching EndInit
            ' calls run in reverse order at the end.
            CType(_grdTesoreriaDiariaTotal, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(dataSourceLocal, System.ComponentModel.ISupportInitialize).BeginInit()

            ' Every data column is String because the fill method stores preformatted money text
            ' or "-" rather than numbers. Sign is shown through cell colour instead.
            dataSourceLocal.Band.Columns.Add(COLTDT_CobrosDiarios, GetType(String))
            dataSourceLocal.Band.Columns.Add(COLTDT_PagosDiarios, GetType(String))
            dataSourceLocal.Band.Columns.Add(COLTDT_TotalDiario, GetType(String))
            dataSourceLocal.Band.Columns.Add(COLTDT_Banco, GetType(String))
            dataSourceLocal.Band.Columns.Add(COLTDT_Caja, GetType(String))
            dataSourceLocal.Band.Columns.Add(COLTDT_Remanente, GetType(String))

            ' Grid columns are keyed by the same constants as the data source columns so they bind
            ' to them. VisiblePosition 0 to 5 fixes the left-to-right order. Sorting is disabled
            ' on every column.
            columnLocal = New Infragistics.Win.UltraWinGrid.UltraGridColumn(COLTDT_CobrosDiarios)
            With columnLocal
                .Header.VisiblePosition = 0
                .Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
                .CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
                .Width = 100
                .MinWidth = 20
                .SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled
            End With
            .Columns.AddRange(New Object() {columnLocal})
            _selectorColumnaTesoreriaDiariaTotal.AddGridColumnToSelector(columnLocal.Key, String.Empty)

            columnLocal = New Infragistics.Win.UltraWinGrid.UltraGridColumn(COLTDT_PagosDiarios)
            With columnLocal
                .Header.VisiblePosition = 1
                .Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
                .CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
                .Width = 100
                .MinWidth = 20
                .SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled
            End With
            .Columns.AddRange(New Object() {columnLocal})
            _selectorColumnaTesoreriaDiariaTotal.AddGridColumnToSelector(columnLocal.Key, String.Empty)

            columnLocal = New Infragistics.Win.UltraWinGrid.UltraGridColumn(COLTDT_TotalDiario)
            With columnLocal
                .Header.VisiblePosition = 2
                .Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
                .CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
                .Width = 100
                .MinWidth = 20
                .SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled
            End With
            .Columns.AddRange(New Object() {columnLocal})
            _selectorColumnaTesoreriaDiariaTotal.AddGridColumnToSelector(columnLocal.Key, String.Empty)

            ' Banco, Caja and Remanente also get bottom-aligned header, text and image settings.
            ' These are the three cells where ActualizarDataDelGridDiarioTotal places the details
            ' icon.
            columnLocal = New Infragistics.Win.UltraWinGrid.UltraGridColumn(COLTDT_Banco)
            With columnLocal
                .Header.VisiblePosition = 3
                .Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
                .Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Bottom
                .CellAppearance.ImageAlpha = Infragistics.Win.Alpha.Transparent
                .CellAppearance.ImageHAlign = Infragistics.Win.HAlign.Center
                .CellAppearance.ImageVAlign = Infragistics.Win.VAlign.Bottom
                .CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
                .CellAppearance.TextVAlign = Infragistics.Win.VAlign.Bottom
                .Width = 100
                .MinWidth = 20
                .SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled
            End With
            .Columns.AddRange(New Object() {columnLocal})
            _selectorColumnaTesoreriaDiariaTotal.AddGridColumnToSelector(columnLocal.Key, String.Empty)

            columnLocal = New Infragistics.Win.UltraWinGrid.UltraGridColumn(COLTDT_Caja)
            With columnLocal
                .Header.VisiblePosition = 4
                .Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
                .Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Bottom
                .CellAppearance.ImageAlpha = Infragistics.Win.Alpha.Transparent
                .CellAppearance.ImageHAlign = Infragistics.Win.HAlign.Center
                .CellAppearance.ImageVAlign = Infragistics.Win.VAlign.Bottom
                .CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
                .CellAppearance.TextVAlign = Infragistics.Win.VAlign.Bottom
                .Width = 100
                .MinWidth = 20
                .SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled
            End With
            .Columns.AddRange(New Object() {columnLocal})
            _selectorColumnaTesoreriaDiariaTotal.AddGridColumnToSelector(columnLocal.Key, String.Empty)

            columnLocal = New Infragistics.Win.UltraWinGrid.UltraGridColumn(COLTDT_Remanente)
            With columnLocal
                .Header.VisiblePosition = 5
                .Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
                .Header.Appearance.TextVAlign = Infragistics.Win.VAlign.Bottom
                .CellAppearance.ImageAlpha = Infragistics.Win.Alpha.Transparent
                .CellAppearance.ImageHAlign = Infragistics.Win.HAlign.Center
                .CellAppearance.ImageVAlign = Infragistics.Win.VAlign.Bottom
                .CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
                .CellAppearance.TextVAlign = Infragistics.Win.VAlign.Bottom
                .Width = 100
                .MinWidth = 20
                .SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.Disabled
            End With
            .Columns.AddRange(New Object() {columnLocal})
            _selectorColumnaTesoreriaDiariaTotal.AddGridColumnToSelector(columnLocal.Key, String.Empty)

            CType(dataSourceLocal, System.ComponentModel.ISupportInitialize).EndInit()
            CType(_grdTesoreriaDiariaTotal, System.ComponentModel.ISupportInitialize).EndInit()

            IsLoading = False
        End With
    End Sub


    ''' <summary>
    ''' Rebuilds the single row for _dtActualSelecionadaDia from the period's TesoreriaDia. The
    ''' source rows are cleared and exactly one row is added, so Rows(0) is always the row just
    ''' written.
    ''' </summary>
    Private Sub ActualizarDataDelGridDiarioTotal()
        Dim data(5) As Object
        Dim dia As TesoreriaDia = Nothing
        Dim empresaActual As EmpresaSeleccionada = Nothing
        Dim row As Infragistics.Win.UltraWinGrid.UltraGridRow
        Dim datausuario As UsuarioConectado = Nothing
        Dim usuario As UsuarioEntity = Nothing
        Dim bmpIcono As System.Drawing.Bitmap = Nothing

        empresaActual = SistemaPreferencias.EmpresaSeleccionada
        datausuario = SistemaPreferencias.UsuarioConectado
        usuario = SistemaPreferencias.UsuarioConectado.Usuario
        dia = SistemaPreferencias.ActualPeriodo.Dia(_dtActualSelecionadaDia)
        ' The icon is built from the connected user's row height, so it follows the same height
        ' setting used for the grid rows.
        bmpIcono = GTAyudaDeIconos.IconoParaGrid.ObtenerBaseIconoParaVisualizarDetalles(SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)
        ' BeginUpdate here pairs with EndUpdate near the end, followed by Refresh, so the clear,
        ' the add and the cell styling are painted once.
        _grdTesoreriaDiariaTotal.BeginUpdate()
        CType(_grdTesoreriaDiariaTotal.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Clear()


        ' Days on or after the company's opening-balance date show figures, and earlier days show
        ' dashes. For example, with FechaSaldoInicial on 1 March and dia.Fecha on 28 February,
        ' Compare returns a negative value and the else branch runs. On exactly 1 March it returns
        ' 0 and figures are shown.
        If DateTime.Compare(dia.Fecha, empresaActual.FechaSaldoInicial) >= 0 Then
            ' Indexes 0 to 5 follow the order in which the data source columns were added, since
            ' Rows.Add takes the array positionally. Changing the column order there means
            ' reordering these assignments.
            data(0) = PresentacionNumeros.GetDoubleAsMoneyString(dia.Cobro)
            data(1) = PresentacionNumeros.GetDoubleAsMoneyString(dia.Pago)
            data(2) = PresentacionNumeros.GetDoubleAsMoneyString(dia.DiaTotal)
            data(3) = PresentacionNumeros.GetDoubleAsMoneyString(dia.Banco)
            data(4) = PresentacionNumeros.GetDoubleAsMoneyString(dia.Caja)
            data(5) = PresentacionNumeros.GetDoubleAsMoneyString(dia.Remanente)

            CType(_grdTesoreriaDiariaTotal.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Add(data)

            row = _grdTesoreriaDiariaTotal.Rows(0)
            ' A value of zero counts as non-negative and is drawn black. Only values below zero
            ' take the user's colour for negative balances. For example, Pago of -150 gets that
            ' colour, while Pago of 0 stays black.
            row.Cells(COLTDT_CobrosDiarios).Appearance.ForeColor = IIf(dia.Cobro >= 0, Color.Black, datausuario.ColorParaRemanentesNegativos)
            row.Cells(COLTDT_PagosDiarios).Appearance.ForeColor = IIf(dia.Pago >= 0, Color.Black, datausuario.ColorParaRemanentesNegativos)
            row.Cells(COLTDT_TotalDiario).Appearance.ForeColor = IIf(dia.DiaTotal >= 0, Color.Black, datausuario.ColorParaRemanentesNegativos)
            row.Cells(COLTDT_Banco).Appearance.ForeColor = IIf(dia.Banco >= 0, Color.Black, datausuario.ColorParaRemanentesNegativos)
            row.Cells(COLTDT_Caja).Appearance.ForeColor = IIf(dia.Caja >= 0, Color.Black, datausuario.ColorParaRemanentesNegativos)
            row.Cells(COLTDT_Remanente).Appearance.ForeColor = IIf(dia.Remanente >= 0, Color.Black, datausuario.ColorParaRemanentesNegativos)
            ' Only the three bottom-aligned columns carry the details icon. The other three cells
            ' keep no image.
            row.Cells(COLTDT_Banco).Appearance.Image = bmpIcono
            row.Cells(COLTDT_Caja).Appearance.Image = bmpIcono
            row.Cells(COLTDT_Remanente).Appearance.Image = bmpIcono

        Else
            ' Before the opening-balance date, all six cells get "-", black text and no icon,
            ' whatever the day's stored amounts are.
            data(0) = "-"
            data(1) = "-"
            data(2) = "-"
            data(3) = "-"
            data(4) = "-"
            data(5) = "-"

            CType(_grdTesoreriaDiariaTotal.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Add(data)

            row = _grdTesoreriaDiariaTotal.Rows(0)
            row.Cells(COLTDT_Banco).Appearance.ForeColor = Color.Black
            row.Cells(COLTDT_Caja).Appearance.ForeColor = Color.Black
            row.Cells(COLTDT_CobrosDiarios).Appearance.ForeColor = Color.Black
            row.Cells(COLTDT_PagosDiarios).Appearance.ForeColor = Color.Black
            row.Cells(COLTDT_TotalDiario).Appearance.ForeColor = Color.Black
            row.Cells(COLTDT_Remanente).Appearance.ForeColor = Color.Black

            row.Cells(COLTDT_Banco).Appearance.Image = Nothing
            row.Cells(COLTDT_Caja).Appearance.Image = Nothing
            row.Cells(COLTDT_Remanente).Appearance.Image = Nothing

        End If
        _grdTesoreriaDiariaTotal.EndUpdate()
        _grdTesoreriaDiariaTotal.Refresh()
    End Sub


#Region " Control Salta De Vistas "

    ''' <summary>
    ''' Marks the clicked button selected, deselects the other three view buttons and records the
    ''' matching view. A sender that is none of the four stays selected and leaves _actualVista
    ''' unchanged, and ManejarVista still runs.
    ''' </summary>
    Private Sub _vistaOnButtonClicked(ByVal sender As MimeNix.GTBoton)
        sender.IsSelected = True

        If sender Is btnNotebookViewTesoreriaDiaria Then
            _actualVista = enCurrentNotebookView.TesoreriaDiaria
            btnNotebookViewDiario.IsSelected = False
            btnNotebookViewSemanal.IsSelected = False
            btnNotebookViewMensual.IsSelected = False

        ElseIf sender Is btnNotebookViewDiario Then
            _actualVista = enCurrentNotebookView.Diarios
            btnNotebookViewTesoreriaDiaria.IsSelected = False
            btnNotebookViewSemanal.IsSelected = False
            btnNotebookViewMensual.IsSelected = False

        ElseIf sender Is btnNotebookViewSemanal Then
            _actualVista = enCurrentNotebookView.Semanales
            btnNotebookViewTesoreriaDiaria.IsSelected = False
            btnNotebookViewDiario.IsSelected = False
            btnNotebookViewMensual.IsSelected = False

        ElseIf sender Is btnNotebookViewMensual Then
            _actualVista = enCurrentNotebookView.Meses
            btnNotebookViewTesoreriaDiaria.IsSelected = False
            btnNotebookViewDiario.IsSelected = False
            btnNotebookViewSemanal.IsSelected = False

        End If

        ManejarVista()
    End Sub

    ''' <summary>
    ''' An omitted dtFechaNuevo is Nothing, which for Date is year 1, so Year &gt; 1900 separates a
    ''' supplied date from none. With a date, the calendar moves to it and the handler is told to
    ''' reselect grids (True). Without one, the calendar returns to the date stored for that view
    ''' and no reselection is requested.
    ''' </summary>
    Private Sub ManejarVista(Optional ByVal dtFechaNuevo As Date = Nothing)
        If _actualVista = enCurrentNotebookView.TesoreriaDiaria Then
            ' In the daily treasury view, the lower margin reserves 80 plus one header and one row
            ' of grid height for the totals grid. For example, a header of 20 and a row of 18 give
            ' 118, and the red line sits at 20 - 6 = 14. Other views use 0 and 75.
            _fondoDeControl.NotebookLowerMargin = 80 + SchemaFuente.GridAlturaCabecera + SchemaFuente.GridAlturaCampo
            _fondoDeControl.NotebookRedLineMargin = SchemaFuente.GridAlturaCabecera - 6
        Else
            _fondoDeControl.NotebookLowerMargin = 0
            _fondoDeControl.NotebookRedLineMargin = 75
        End If

        Select Case _actualVista
            Case enCurrentNotebookView.TesoreriaDiaria
                ' Only the daily treasury title appends the long form of the selected day to the
                ' language text. The other views show the text alone.
                _fondoDeControl.LlevarTexto(TEXTO_GridTitulo, SoporteDeIdiomas.TomarTexto(36404) + " - " + CalendarioInfo.ObtenerFechaLargo(_dtActualSelecionadaDia))
                _grdTesoreriaDiaria.Visible = True
                _grdTesoreriaDiariaTotal.Visible = True
                _grdDia.Visible = False
                _grdSemanal.Visible = False
                _grdMensual.Visible = False

                If dtFechaNuevo.Year > 1900 Then
                    ' The calendar's DiaSelecionado is passed on after the calendar is moved, not
                    ' dtFechaNuevo itself. The stored date is therefore whatever day the calendar
                    ' settled on.
                    ctrlCalendario.LlevarActualCalendarioVista(MimeNix.GTCalendarioBox.enActualCalendarioVista.Dia, dtFechaNuevo)
                    ManejarCambiarDiaActivo(ctrlCalendario.DiaSelecionado, True, False)
                Else
                    ctrlCalendario.LlevarActualCalendarioVista(MimeNix.GTCalendarioBox.enActualCalendarioVista.Dia, _dtActualSelecionadaDia)
                    ManejarCambiarDiaActivo(ctrlCalendario.DiaSelecionado, False, False)
                End If

            Case enCurrentNotebookView.Diarios
                _fondoDeControl.LlevarTexto(TEXTO_GridTitulo, SoporteDeIdiomas.TomarTexto(10900))
                _grdDia.Visible = True
                _grdTesoreriaDiaria.Visible = False
                _grdTesoreriaDiariaTotal.Visible = False
                _grdSemanal.Visible = False
                _grdMensual.Visible = False

                If dtFechaNuevo.Year > 1900 Then
                    ctrlCalendario.LlevarActualCalendarioVista(MimeNix.GTCalendarioBox.enActualCalendarioVista.Dia, dtFechaNuevo)
                    ManejarCambiarDiaActivo(ctrlCalendario.DiaSelecionado, True, False)
                Else
                    ctrlCalendario.LlevarActualCalendarioVista(MimeNix.GTCalendarioBox.enActualCalendarioVista.Dia, _dtActualSelecionadaDia)
                    ManejarCambiarDiaActivo(ctrlCalendario.DiaSelecionado, False, False)
                End If

            Case enCurrentNotebookView.Semanales
                _fondoDeControl.LlevarTexto(TEXTO_GridTitulo, SoporteDeIdiomas.TomarTexto(10901))
                _grdSemanal.Visible = True
                _grdTesoreriaDiaria.Visible = False
                _grdTesoreriaDiariaTotal.Visible = False
                _grdDia.Visible = False
                _grdMensual.Visible = False

                If dtFechaNuevo.Year > 1900 Then
                    ctrlCalendario.LlevarActualCalendarioVista(MimeNix.GTCalendarioBox.enActualCalendarioVista.Semana, dtFechaNuevo)
                    ManejarCambiarDiaActivo(ctrlCalendario.DiaSelecionado, True, False)
                Else
                    ' Weekly and monthly views restore their own stored dates,
                    ' _dtActualSelecionadaSemana and _dtActualSelecionadaMes, rather than the
                    ' selected day.
                    ctrlCalendario.LlevarActualCalendarioVista(MimeNix.GTCalendarioBox.enActualCalendarioVista.Semana, _dtActualSelecionadaSemana)
                    ManejarCambiarDiaActivo(ctrlCalendario.DiaSelecionado, False, False)
                End If

            Case enCurrentNotebookView.Meses
                _fondoDeControl.LlevarTexto(TEXTO_GridTitulo, SoporteDeIdiomas.TomarTexto(10903))
                _grdMensual.Visible = True
                _grdTesoreriaDiaria.Visible = False
                _grdTesoreriaDiariaTotal.Visible = False
                _grdDia.Visible = False
                _grdSemanal.Visible = False

                If dtFechaNuevo.Year > 1900 Then
                    ctrlCalendario.LlevarActualCalendarioVista(MimeNix.GTCalendarioBox.enActualCalendarioVista.Mes, dtFechaNuevo)
                    ManejarCambiarDiaActivo(ctrlCalendario.DiaSelecionado, True, False)
                Else
                    ctrlCalendario.LlevarActualCalendarioVista(MimeNix.GTCalendarioBox.enActualCalendarioVista.Mes, _dtActualSelecionadaMes)
                    ManejarCambiarDiaActivo(ctrlCalendario.DiaSelecionado, False, False)
                End If
        End Select

        ' Layout, tool enablement and tooltips are refreshed and a repaint is requested after the
        ' grid visibility has changed, whichever view was chosen.
        HandleControlPositions()
        ActualizarHabilitacionYTooltipsParaHerramientas()
        Invalidate()
    End Sub

#End Region


#Region " Eventos del Control Scroll "

    ''' <summary>
    ''' Overflowing upward asks for the day before the current period's first day, and overflowing
    ''' downward asks for the day after its last day, both with True. For example, a period starting
    ''' on 1 April sends 31 March.
    ''' </summary>
    Private Sub _scrollBarOnArribaOverflow(ByVal sender As MimeNix.AyudaGridScrollBar, ByVal bEsPaginaOverflow As Boolean)
        ManejarCambiarFechaConCheckPeriodo(SistemaPreferencias.ActualPeriodo.FechaPeriodoInicialDia.AddDays(-1), True)
    End Sub

    Private Sub _scrollBarOnAbajoOverflow(ByVal sender As MimeNix.AyudaGridScrollBar, ByVal bEsPaginaOverflow As Boolean)
        ManejarCambiarFechaConCheckPeriodo(SistemaPreferencias.ActualPeriodo.FechaPeriodoUltimoDia.AddDays(1), True)
    End Sub

#End Region


#Region " Eventos del Control Calendario "

    ''' <summary>
    ''' A day picked in the calendar goes through the same period check as scrolling, but with False
    ''' instead of True.
    ''' </summary>
    Private Sub _ctrlCalendarioOnDiaActivoCambiar(ByVal dtFechaNuevo As Date)
        ManejarCambiarFechaConCheckPeriodo(dtFechaNuevo, False)
    End Sub

#End Region


#Region " Manejar el Cambiar el Dia Activo "

    ''' <summary>
    ''' Both comparisons are strict. On the first possible day the previous button is disabled, and
    ''' on the last possible day the next button is disabled.
    ''' </summary>
    Private Sub CalendarioLlevarBotonesVisible()
        btnGridDiaPrevio.Enabled = (DateTime.Compare(_dtActualSelecionadaDia, SistemaPreferencias.EmpresaSeleccionada.FechaPrimerPeriodoPosiblePrimerDia) > 0)
        btnGridDiaSiguiente.Enabled = (DateTime.Compare(_dtActualSelecionadaDia, SistemaPreferencias.EmpresaSeleccionada.FechaUltimoPeriodoPosibleUltimoDia) < 0)
    End Sub

    ''' <summary>
    ''' _bActualizaCalendario is True for the whole call and reset to False at its end. With
    ''' bLlevarCalendario, the date is pushed into the calendar and read back, so later steps use
    ''' the calendar's accepted day. The title text and the previous and next buttons are updated
    ''' for every view.
    ''' </summary>
    Private Sub ManejarCambiarDiaActivo(ByVal dtNuevoDiaActivo As Date, ByVal bActulizarGridSelecionado As Boolean, ByVal bLlevarCalendario As Boolean)
        _bActualizaCalendario = True

        If bLlevarCalendario Then
            ctrlCalendario.DiaSelecionado = dtNuevoDiaActivo
            dtNuevoDiaActivo = ctrlCalendario.DiaSelecionado
        End If

        Select Case _actualVista
            Case enCurrentNotebookView.Diarios, enCurrentNotebookView.TesoreriaDiaria
                ManejarCambiarDiaActivoDiariosYTesoreriaDiaria(dtNuevoDiaActivo, bActulizarGridSelecionado)
            Case enCurrentNotebookView.Semanales
                ManejarCambiarDiaActivoSemanales(dtNuevoDiaActivo, bActulizarGridSelecionado)
            Case enCurrentNotebookView.Meses
                ManejarCambiarDiaActivoMeses(dtNuevoDiaActivo, bActulizarGridSelecionado)
        End Select

        LlevarTextoTesoreriaDiaria()
        CalendarioLlevarBotonesVisible()

        _bActualizaCalendario = False
    End Sub

    ''' <summary>
    ''' Sets the selected day. With the flag, both day grids are refilled and the grid selection is
    ''' moved to the day. Without it, the grids are refilled only in the Diarios view, so the daily
    ''' treasury view keeps its current rows here.
    ''' </summary>
    Private Sub ManejarCambiarDiaActivoDiariosYTesoreriaDiaria(ByVal dtNuevoDiaActivo As Date, ByVal bActulizarGridSelecionado As Boolean)
        _dtActualSelecionadaDia = dtNuevoDiaActivo

        If bActulizarGridSelecionado Then
            ActualizarDataDelGridDiario(False, -1)
            ActualizarDataDelGridDiarioTotal()
            SelecionarActualFechaGridDia()
        Else
            If _actualVista = enCurrentNotebookView.Diarios Then
                ActualizarDataDelGridDiario(False, -1)
                ActualizarDataDelGridDiarioTotal()
            End If
        End If

        If _actualVista = enCurrentNotebookView.TesoreriaDiaria Then ActualizarHabilitacionYTooltipsParaHerramientas()

        ' Only while the add-entry screen is the current action is the new day pushed into that
        ' form. Any exception from the cast or the call is ignored.
        If _actualPantallaAccion = enActualPantallaAccion.AgregarApunte Then
            Try
                CType(_frmActualPantalla, ElviLin.frmApunteAgregarEditarVisualizar).LlevarApunteFecha(_dtActualSelecionadaDia)
            Catch ex As Exception
                'el formulario se ha cerrado
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Only the stored week date changes. The weekly grid is reselected when the flag is set, and
    ''' no grid data is refilled here.
    ''' </summary>
    Private Sub ManejarCambiarDiaActivoSemanales(ByVal dtNuevoDiaActivo As Date, ByVal bActulizarGridSelecionado As Boolean)
        _dtActualSelecionadaSemana = dtNuevoDiaActivo

        If bActulizarGridSelecionado Then SelecionarActualFechaGridSemanal()
    End Sub

    ''' <summary>
    ''' Only the stored month date changes. The monthly grid is reselected when the flag is set, and
    ''' no grid data is refilled here.
    ''' </summary>
    Private Sub ManejarCambiarDiaActivoMeses(ByVal dtNuevoDiaActivo As Date, ByVal bActulizarGridSelecionado As Boolean)
        _dtActualSelecionadaMes = dtNuevoDiaActivo

        If bActulizarGridSelecionado Then SelecionarActualFechaGridMensual()
    End Sub

#End Region

End Class
