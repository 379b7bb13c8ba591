' Right-clicks on the monthly, weekly, daily and daily-total treasury grids show a detail tooltip
' for the bank, cash or remaining balance of the clicked row's date. Row activation, double-click
' and Enter step the notebook down from months to weeks to days to the daily treasury entries. The
' chosen dates are kept in _dtActualSelecionadaMes, _dtActualSelecionadaSemana and
' _dtActualSelecionadaDia, and ActualizarDataDelGrids passes them back into each grid refresh. The
' monthly grid's columns are built from code through an UltraDataSource, with IsLoading raised so
' the control's handlers stay idle during the build.
Imports Infragistics.Shared
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports AlroVio.SistemaPreferencias
Imports RalvoNia
Imports GTAccesoCapaDatosSoporte

Partial Public Class ctrlPlugInMiTesoreriaEscritorio
    Inherits GTPlugIn.ctrlPlugInBase

#Region " Declaraciones de Variables del Control "

    'Variable para manejar las columnas habilitadas en el grid mensual

    'Este manejejo de Fecha activa por el notebook viws es diferentes a las fechas que maneja el control
    'El de arriba es de 2 niveles, el de abajo por el Notebook es de 4 niveles.

#End Region

#Region " Manejo de Eventos "


    ''' <summary>
    ''' Right-click handler for the monthly grid. Each row's Tag is a FechaInicialUltimo, and the
    ''' month's FechaUltimo is the date passed to the tooltip.
    ''' </summary>
    Private Sub _gridMensualMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim elemento As UIElement = Nothing
        Dim cell As UltraGridCell = Nothing
        Dim fecha As FechaInicialUltimo = Nothing
        ' The starting mode has no effect, because nothing is shown unless a matching column sets
        ' bMostrar.
        Dim modo As MimeNix.GTToolTipEntidadDetalladoPorDia.enModoToolTip = MimeNix.GTToolTipEntidadDetalladoPorDia.enModoToolTip.Remanente
        Dim fechaActiva As DateTime = Nothing
        Dim bMostrar As Boolean = False
        Dim ubicacion As New Drawing.Point

        ' The bitwise And tests the Right flag in e.Button, so any press without the right button
        ' returns at once.
        If (e.Button And MouseButtons.Right) <> MouseButtons.Right Then Exit Sub

        ' The same e.Location serves for hit-testing inside the grid layout and, after the offset
        ' below, as the tooltip position.
        elemento = _grdMensual.DisplayLayout.UIElement.ElementFromPoint(e.Location)
        If elemento Is Nothing = False Then

            'Obtenemos una referencia al objeto row
            If elemento.GetContext(GetType(UltraGridCell)) Is Nothing Then Exit Sub
            ' GetContext returns Nothing when the point has no cell, such as a header or empty
            ' space, so those clicks exit before this cast.
            cell = CType(elemento.GetContext(GetType(UltraGridCell)), UltraGridCell)
            ' Every row in this grid must carry a FechaInicialUltimo in its Tag, or the cast or
            ' the next property access throws.
            fecha = CType(cell.Row.Tag, RalvoNia.FechaInicialUltimo)

            'Si esta fuera del periodo actual abandona
            If fecha.FechaUltimo >= EmpresaSeleccionada.FechaSaldoInicial Then
                ' The test uses the month's last day, so a month that only partly overlaps the
                ' opening balance still qualifies. With an opening date of 15 March, the March row
                ' (ending 31 March) shows the tooltip, but February (ending 28 February) does
                ' nothing.
                Select Case cell.Column.Key
                    Case COLME_Banco
                        modo = MimeNix.GTToolTipEntidadDetalladoPorDia.enModoToolTip.Banco
                        fechaActiva = fecha.FechaUltimo
                        bMostrar = True
                    Case COLME_Caja
                        modo = MimeNix.GTToolTipEntidadDetalladoPorDia.enModoToolTip.Caja
                        fechaActiva = fecha.FechaUltimo
                        bMostrar = True
                    Case COLME_Remanente
                        modo = MimeNix.GTToolTipEntidadDetalladoPorDia.enModoToolTip.Remanente
                        fechaActiva = fecha.FechaUltimo
                        bMostrar = True
                End Select
            End If

            ' Only the Banco, Caja and Remanente columns set bMostrar. Clicks on the collections,
            ' payments, total, name or notification cells show nothing.
            If bMostrar Then
                ubicacion = e.Location

                ' Adds the grid's own offset to turn grid coordinates into the container's
                ' coordinates. A click at (10, 5) in a grid at Left 200, Top 50 places the tooltip
                ' at (210, 55).
                ubicacion.X += _grdMensual.Left
                ubicacion.Y += _grdMensual.Top

                ctrlToolTipEntidadDetalladoPorDia.MostrarToolTip(modo, fechaActiva, ubicacion)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Weekly counterpart of the monthly handler, using the COLSE_ column keys. The week's
    ''' FechaUltimo is both the period check and the tooltip date.
    ''' </summary>
    Private Sub _grdSemanalMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim elemento As UIElement = Nothing
        Dim cell As UltraGridCell = Nothing
        Dim fecha As FechaInicialUltimo = Nothing
        Dim modo As MimeNix.GTToolTipEntidadDetalladoPorDia.enModoToolTip = MimeNix.GTToolTipEntidadDetalladoPorDia.enModoToolTip.Remanente
        Dim fechaActiva As DateTime = Nothing
        Dim bMostrar As Boolean = False
        Dim ubicacion As New Drawing.Point

        If (e.Button And MouseButtons.Right) <> MouseButtons.Right Then Exit Sub
        elemento = _grdSemanal.DisplayLayout.UIElement.ElementFromPoint(e.Location)
        If elemento Is Nothing = False Then

            'Obtenemos una referencia al objeto row
            If elemento.GetContext(GetType(UltraGridCell)) Is Nothing Then Exit Sub
            cell = CType(elemento.GetContext(GetType(UltraGridCell)), UltraGridCell)
            fecha = CType(cell.Row.Tag, RalvoNia.FechaInicialUltimo)

            'Si esta fuera del periodo actual abandona
            If fecha.FechaUltimo >= EmpresaSeleccionada.FechaSaldoInicial Then
                ' A week ending on or after the opening-balance date qualifies even if it starts
                ' before it.
                Select Case cell.Column.Key
                    Case COLSE_Banco
                        modo = MimeNix.GTToolTipEntidadDetalladoPorDia.enModoToolTip.Banco
                        fechaActiva = fecha.FechaUltimo
                        bMostrar = True
                    Case COLSE_Caja
                        modo = MimeNix.GTToolTipEntidadDetalladoPorDia.enModoToolTip.Caja
                        fechaActiva = fecha.FechaUltimo
                        bMostrar = True
                    Case COLSE_Remanente
                        modo = MimeNix.GTToolTipEntidadDetalladoPorDia.enModoToolTip.Remanente
                        fechaActiva = fecha.FechaUltimo
                        bMostrar = True
                End Select
            End If

            If bMostrar Then
                ubicacion = e.Location

                ubicacion.X += _grdSemanal.Left
                ubicacion.Y += _grdSemanal.Top

                ctrlToolTipEntidadDetalladoPorDia.MostrarToolTip(modo, fechaActiva, ubicacion)
            End If

        End If


    End Sub

    ''' <summary>
    ''' Daily counterpart, where each row's Tag is a TesoreriaDia. Its single Fecha is both checked
    ''' against the opening balance and passed to the tooltip.
    ''' </summary>
    Private Sub _grdDiaMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim elemento As UIElement = Nothing
        Dim cell As UltraGridCell = Nothing
        Dim tsDia As TesoreriaDia = Nothing
        Dim modo As MimeNix.GTToolTipEntidadDetalladoPorDia.enModoToolTip = MimeNix.GTToolTipEntidadDetalladoPorDia.enModoToolTip.Remanente
        Dim bMostrar As Boolean = False
        Dim ubicacion As New Drawing.Point

        If (e.Button And MouseButtons.Right) <> MouseButtons.Right Then Exit Sub

        elemento = _grdDia.DisplayLayout.UIElement.ElementFromPoint(e.Location)
        If elemento Is Nothing = False Then

            'Obtenemos una referencia al objeto row
            If elemento.GetContext(GetType(UltraGridCell)) Is Nothing Then Exit Sub
            cell = CType(elemento.GetContext(GetType(UltraGridCell)), UltraGridCell)
            tsDia = CType(cell.Row.Tag, TesoreriaDia)

            'Si esta fuera del periodo actual abandona
            If tsDia.Fecha >= EmpresaSeleccionada.FechaSaldoInicial Then
                ' Unlike the month and week grids, the day's own date must be on or after
                ' FechaSaldoInicial. There is no range overlap here.
                Select Case cell.Column.Key
                    Case COLDI_Banco
                        modo = MimeNix.GTToolTipEntidadDetalladoPorDia.enModoToolTip.Banco
                        bMostrar = True
                    Case COLDI_Caja
                        modo = MimeNix.GTToolTipEntidadDetalladoPorDia.enModoToolTip.Caja
                        bMostrar = True
                    Case COLDI_Remanente
                        modo = MimeNix.GTToolTipEntidadDetalladoPorDia.enModoToolTip.Remanente
                        bMostrar = True
                End Select
            End If

            If bMostrar Then
                ubicacion = e.Location

                ubicacion.X += _grdDia.Left
                ubicacion.Y += _grdDia.Top

                ctrlToolTipEntidadDetalladoPorDia.MostrarToolTip(modo, tsDia.Fecha, ubicacion)
            End If

        End If
    End Sub

    ''' <summary>
    ''' The daily-total grid's rows carry no date in their Tag. The check and the tooltip both use
    ''' _dtActualSelecionadaDia, so every cell refers to the day last activated in the daily grid.
    ''' </summary>
    Private Sub _grdTesoreriaDiariaTotalMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim elemento As UIElement = Nothing
        Dim cell As UltraGridCell = Nothing
        Dim modo As MimeNix.GTToolTipEntidadDetalladoPorDia.enModoToolTip = MimeNix.GTToolTipEntidadDetalladoPorDia.enModoToolTip.Remanente
        Dim bMostrar As Boolean = False
        Dim ubicacion As New Drawing.Point

        If (e.Button And MouseButtons.Right) <> MouseButtons.Right Then Exit Sub

        elemento = _grdTesoreriaDiariaTotal.DisplayLayout.UIElement.ElementFromPoint(e.Location)
        If elemento Is Nothing = False Then

            'Obtenemos una referencia al objeto row
            If elemento.GetContext(GetType(UltraGridCell)) Is Nothing Then Exit Sub
            cell = CType(elemento.GetContext(GetType(UltraGridCell)), UltraGridCell)

            'Si esta fuera del periodo actual abandona
            If _dtActualSelecionadaDia >= EmpresaSeleccionada.FechaSaldoInicial Then
                ' Only the COLTDT_ keys for bank, cash and remaining enable the tooltip. The row
                ' clicked does not change the date shown.
                Select Case cell.Column.Key
                    Case COLTDT_Banco
                        modo = MimeNix.GTToolTipEntidadDetalladoPorDia.enModoToolTip.Banco
                        bMostrar = True
                    Case COLTDT_Caja
                        modo = MimeNix.GTToolTipEntidadDetalladoPorDia.enModoToolTip.Caja
                        bMostrar = True
                    Case COLTDT_Remanente
                        modo = MimeNix.GTToolTipEntidadDetalladoPorDia.enModoToolTip.Remanente
                        bMostrar = True
                End Select
            End If

            If bMostrar Then
                ubicacion = e.Location

                ubicacion.X += _grdTesoreriaDiariaTotal.Left
                ubicacion.Y += _grdTesoreriaDiariaTotal.Top

                ctrlToolTipEntidadDetalladoPorDia.MostrarToolTip(modo, _dtActualSelecionadaDia, ubicacion)
            End If

        End If

    End Sub


#End Region

#Region " Metodos Utilizados para manejar la edicion y movimiento de fechas de forma dinamica pero custoimizada "

    ''' <summary>
    ''' Stores the active daily row's date as the selected day and hands it to
    ''' ManejarCambiarDiaActivo. With no active row, the stored date is left unchanged.
    ''' </summary>
    Private Sub GridRowActivarDiarios()
        If _grdDia.ActiveRow Is Nothing = False Then
            _dtActualSelecionadaDia = (CType(_grdDia.ActiveRow.Tag, TesoreriaDia)).Fecha
            ManejarCambiarDiaActivo(_dtActualSelecionadaDia, False, True)

        End If
    End Sub

    Private Sub GridRowActivarSemanales()

        If _grdSemanal.ActiveRow Is Nothing = False Then
            ' The weekly selection is kept as the week's first day (FechaInicial), whereas the
            ' right-click tooltip uses the week's last day.
            _dtActualSelecionadaSemana = (CType(_grdSemanal.ActiveRow.Tag, FechaInicialUltimo)).FechaInicial
            ManejarCambiarDiaActivo(_dtActualSelecionadaSemana, False, True)
        End If
    End Sub

    Private Sub GridRowActivarMeses()
        If _grdMensual.ActiveRow Is Nothing = False Then
            ' The monthly selection likewise stores the month's FechaInicial, the value
            ' ActualizarDataDelGrids later uses to reselect the monthly row.
            _dtActualSelecionadaMes = (CType(_grdMensual.ActiveRow.Tag, FechaInicialUltimo)).FechaInicial
            ManejarCambiarDiaActivo(_dtActualSelecionadaMes, False, True)
        End If
    End Sub

    ''' <summary>
    ''' Drills from the monthly view into the weekly view at a week chosen from the active month.
    ''' _actualVista and the button states are set before ManejarVista so the new view is in place
    ''' when it runs.
    ''' </summary>
    Private Sub GridDoubleClickRowMeses()
        If _grdMensual.ActiveRow Is Nothing Then Exit Sub

        Dim dtSem As New DateTime
        _actualVista = enCurrentNotebookView.Semanales

        'Actualizamos al botones sin actualizar ma
        btnNotebookViewMensual.IsSelected = False
        btnNotebookViewSemanal.IsSelected = True

        dtSem = (CType(_grdMensual.ActiveRow.Tag, FechaInicialUltimo)).FechaInicial

        'El que sea menor a Lunes entonces es porque el primer dia del mes es antes
        'del primer lunes, por eso tomamos el viernes de esa semana
        If dtSem.DayOfWeek <> DayOfWeek.Monday And dtSem > ActualPeriodo.FechaPeriodoInicialDia Then
            ' Applies only when the month does not begin on a Monday and is not the period's first
            ' day. It moves the start to the day after CalendarioInfo's last day of that week, so
            ' the weekly view opens on the next week rather than on the one shared with the
            ' previous month.
            dtSem = CalendarioInfo.ObtenerUltimoDiaDelSemana(dtSem).AddDays(1)
        End If

        ' If that shift lands past the period's last day, it is clamped back to the first day of
        ' the week containing that last day. This keeps the target inside the current period.
        If dtSem > ActualPeriodo.FechaPeriodoUltimoDia Then
            'Si aun porque se solapan los periodos hasta el fin de ño
            'entonces estamos en la sem del siguiente año, que en valor DateTime debe quedar un año maximo, no 2
            dtSem = CalendarioInfo.ObtenerPrimerDiaDelSemana(ActualPeriodo.FechaPeriodoUltimoDia)
        End If

        ' Opens the weekly view at the computed date. The first month of the period keeps its own
        ' FechaInicial unchanged.
        ManejarVista(dtSem)
    End Sub

    ''' <summary>
    ''' Drills from weeks into days, opening the daily view at the active week's first day.
    ''' </summary>
    Private Sub GridDoubleClickRowSemanales()
        If _grdSemanal.ActiveRow Is Nothing Then Exit Sub

        _actualVista = enCurrentNotebookView.Diarios

        'Actualizamos al botones sin actualizar mas
        btnNotebookViewSemanal.IsSelected = False
        btnNotebookViewDiario.IsSelected = True

        ManejarVista((CType(_grdSemanal.ActiveRow.Tag, FechaInicialUltimo)).FechaInicial)
    End Sub

    ''' <summary>
    ''' Drills from days into the daily treasury entries. ManejarVista receives Date.MinValue
    ''' instead of a row date, so the day comes from state already held, not from this call.
    ''' </summary>
    Private Sub GridDoubleClickRowDiarios()
        If _grdDia.ActiveRow Is Nothing Then Exit Sub

        _actualVista = enCurrentNotebookView.TesoreriaDiaria

        'Actualizamos al botones sin actualizar mas
        btnNotebookViewDiario.IsSelected = False
        btnNotebookViewTesoreriaDiaria.IsSelected = True

        ManejarVista(Date.MinValue)
    End Sub

    ''' <summary>
    ''' No action while PlugInPantallaAbierta is set. Edit permission takes precedence over view
    ''' permission, and with neither nothing happens.
    ''' </summary>
    Private Sub GridDoubleClickRowTesoreriaDiaria()
        If PlugInPantallaAbierta Then Exit Sub

        If PermiteEditar Then
            ManejarApunteEditar()
        ElseIf PermiteVisualizar Then
            ManejarApunteVisualizar()
        End If
    End Sub

    ''' <summary>
    ''' Enter without modifiers behaves exactly like a double-click. Any modifier, such as Ctrl or
    ''' Shift, makes the key ignored.
    ''' </summary>
    Private Sub GridKeyDownMeses(ByVal e As System.Windows.Forms.KeyEventArgs)
        'Validar el ctrl + enter
        If e.Modifiers <> Keys.None Then Exit Sub

        Select Case e.KeyCode
            Case Keys.Enter
                GridDoubleClickRowMeses()
        End Select
    End Sub

    Private Sub GridKeyDownSemanales(ByVal e As System.Windows.Forms.KeyEventArgs)
        'Validar el ctrl + enter
        If e.Modifiers <> Keys.None Then Exit Sub

        Select Case e.KeyCode
            Case Keys.Enter
                GridDoubleClickRowSemanales()
        End Select
    End Sub

    Private Sub GridKeyDownDiarios(ByVal e As System.Windows.Forms.KeyEventArgs)
        'Validar el ctrl + enter
        If e.Modifiers <> Keys.None Then Exit Sub

        Select Case e.KeyCode
            Case Keys.Enter
                GridDoubleClickRowDiarios()
        End Select
    End Sub

    ''' <summary>
    ''' Keyboard handling for the entries grid. Enter edits or views, Delete removes when allowed,
    ''' and Left/Right move the selected day by one.
    ''' </summary>
    Private Sub GridKeyDownTesoreriaDiaria(ByVal e As System.Windows.Forms.KeyEventArgs)

        ' Checked before the modifier test, so every key is ignored while PlugInPantallaAbierta is
        ' set.
        If PlugInPantallaAbierta Then Exit Sub

        If e.Modifiers <> Keys.None Then Exit Sub

        Select Case e.KeyCode
            Case Keys.Enter
                If PermiteEditar Then
                    ManejarApunteEditar()
                ElseIf PermiteVisualizar Then
                    ManejarApunteVisualizar()
                End If
            Case Keys.Delete
                If PermiteEliminar Then ManejarApunteEliminar()
            Case Keys.Left
                ' Stepping back stops at the first possible period day. If the selected day
                ' already equals FechaPrimerPeriodoPosiblePrimerDia, Left does nothing.
                If _dtActualSelecionadaDia > EmpresaSeleccionada.FechaPrimerPeriodoPosiblePrimerDia Then
                    ' The step is taken from the date part, so any time component on the stored
                    ' value is dropped before subtracting a day.
                    ManejarCambiarFechaConCheckPeriodo(_dtActualSelecionadaDia.Date.AddDays(-1), True)
                End If
            Case Keys.Right
                ' Stepping forward stops at the last possible period day.
                ' ManejarCambiarFechaConCheckPeriodo is called with True in both directions.
                If _dtActualSelecionadaDia < EmpresaSeleccionada.FechaUltimoPeriodoPosibleUltimoDia Then
                    ManejarCambiarFechaConCheckPeriodo(_dtActualSelecionadaDia.Date.AddDays(1), True)
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Refreshes every grid in one fixed order: month, week, day, entries, totals, then the grid
    ''' texts. Each date grid gets its own stored selection, iActivoItemID reaches only the entries
    ''' grid, and bEvitarReseleccionarActivo is passed to all four data refreshes.
    ''' </summary>
    Private Sub ActualizarDataDelGrids(ByVal bEvitarReseleccionarActivo As Boolean, Optional ByVal iActivoItemID As Int32 = -1)
        'Se actualizaron todos los grids de forma centralizada, ya que antes creaba confusion
        'y manejo extenso, y utilizaba muchos recursos.

        ActualizarDataDelGridMensual(bEvitarReseleccionarActivo, _dtActualSelecionadaMes)
        ActualizarDataDelGridSemanal(bEvitarReseleccionarActivo, _dtActualSelecionadaSemana)
        ActualizarDataDelGridDia(bEvitarReseleccionarActivo, _dtActualSelecionadaDia)
        ActualizarDataDelGridDiario(bEvitarReseleccionarActivo, iActivoItemID)
        ' The totals refresh takes no arguments and runs after the entries grid is refreshed.
        ActualizarDataDelGridDiarioTotal()
        LlevarTextoGrids()

    End Sub

#End Region

#Region " Inicializaciones de Grids "

    ''' <summary>
    ''' Builds the monthly grid's layout from code. The data-source band defines the column schema,
    ''' and matching UltraGridColumns on band 0 set the look of each column.
    ''' </summary>
    Private Sub InicializarGridColumsMensual()

        Dim ugb As UltraGridBand = _grdMensual.DisplayLayout.Bands(0)
        Dim uCol As UltraGridColumn
        Dim uds As UltraWinDataSource.UltraDataSource

        'Esta Variable de Control me Desactiva los handdle si es true
        IsLoading = True

        'Al Agregar coilumnas siempre debe Mantener el Mismo Orden debido a los DateTime
        _selectorColumnaMensual.Clear()
        ' Clear acts on the existing selector before it is replaced, so _selectorColumnaMensual
        ' must already hold an instance when this method runs.
        _selectorColumnaMensual = New SelectorColumna(_grdMensual)

        'Instanciamos el Infragistics.win.UltraWinDataSource.UltraDataSource 
        'que contendra la informacion a mostrar en el grid
        uds = New UltraWinDataSource.UltraDataSource

        'Asignamos el DataSource del Grid,
        'Infragistics no generará automáticamente las columnas
        _grdMensual.DataSource = uds

        'Esto se hace cada vez que hay que declarar un ultaDatasource
        '____________________
        CType(_grdMensual, System.ComponentModel.ISupportInitialize).BeginInit()
        ' The grid and data source are put into initialization together and released in reverse
        ' order at the end, so the layout is applied once.
        CType(uds, System.ComponentModel.ISupportInitialize).BeginInit()

        'Si no se crean las columnas, no genera automáticamente las columnas
        uds.Band.Columns.Add(COLME_NombreMes, GetType(System.Drawing.Bitmap))
        ' The data-source keys must match the UltraGridColumn keys added below. Only the name and
        ' notification columns hold Bitmap images; the amount columns are String, so values arrive
        ' already formatted as text.
        uds.Band.Columns.Add(COLME_CobrosMensuales, GetType(String))
        uds.Band.Columns.Add(COLME_PagoMensuales, GetType(String))
        uds.Band.Columns.Add(COLME_TotalMensual, GetType(String))
        uds.Band.Columns.Add(COLME_Banco, GetType(String))
        uds.Band.Columns.Add(COLME_Caja, GetType(String))
        uds.Band.Columns.Add(COLME_Remanente, GetType(String))
        uds.Band.Columns.Add(COLME_Notificacion, GetType(System.Drawing.Bitmap))

        'Posteriormente se añaden las columnas
        'En forma individual

        uCol = New UltraGridColumn(COLME_NombreMes)
        ' The month-name image column is fixed at 80 pixels with a centered image and no caption.
        ' It is the only column not registered with the column selector.
        uCol.CellAppearance.ImageHAlign = HAlign.Center

        uCol.Header.VisiblePosition = 0

        uCol.Header.Appearance.TextHAlign = HAlign.Center
        uCol.Header.Caption = String.Empty
        uCol.Header.Appearance.ImageAlpha = Alpha.Transparent
        uCol.CellAppearance.ImageAlpha = Alpha.Transparent

        uCol.LockedWidth = True

        uCol.Width = 80
        uCol.MaxWidth = 80
        uCol.MinWidth = 80
        uCol.SortIndicator = UltraWinGrid.SortIndicator.Disabled
        ' Each column is added on its own through AddRange with a one-element array, in
        ' VisiblePosition order.
        ugb.Columns.AddRange(New Object() {uCol})

        ' The amount columns take positions 1 to 7 in sequence, right-aligned, resizable down to
        ' 20 pixels, with sorting disabled.
        uCol = New UltraGridColumn(COLME_CobrosMensuales)
        'Columnas sin fixed width
        uCol.Header.VisiblePosition = 1
        uCol.Header.Appearance.TextHAlign = HAlign.Right
        uCol.CellAppearance.TextHAlign = HAlign.Right
        uCol.Width = 100
        uCol.MinWidth = 20
        uCol.SortIndicator = UltraWinGrid.SortIndicator.Disabled
        ugb.Columns.AddRange(New Object() {uCol})
        ' Registers the column with the selector under its key, with an empty second argument.
        _selectorColumnaMensual.AddGridColumnToSelector(uCol.Key, String.Empty)

        uCol = New UltraGridColumn(COLME_PagoMensuales)
        'Columnas sin fixed width
        uCol.Header.VisiblePosition = 2
        uCol.Header.Appearance.TextHAlign = HAlign.Right
        uCol.CellAppearance.TextHAlign = HAlign.Right
        uCol.Width = 100
        uCol.MinWidth = 20
        uCol.SortIndicator = UltraWinGrid.SortIndicator.Disabled
        ugb.Columns.AddRange(New Object() {uCol})
        _selectorColumnaMensual.AddGridColumnToSelector(uCol.Key, String.Empty)

        uCol = New UltraGridColumn(COLME_TotalMensual)
        'Columnas sin fixed width
        uCol.Header.VisiblePosition = 3
        uCol.Header.Appearance.TextHAlign = HAlign.Right
        uCol.CellAppearance.TextHAlign = HAlign.Right
        uCol.Width = 100
        uCol.MinWidth = 20
        uCol.SortIndicator = UltraWinGrid.SortIndicator.Disabled
        ugb.Columns.AddRange(New Object() {uCol})
        _selectorColumnaMensual.AddGridColumnToSelector(uCol.Key, String.Empty)

        ' Bank, cash and remaining also align a cell image to the right and center text
        ' vertically. These are the three columns the right-click tooltip reacts to.
        uCol = New UltraGridColumn(COLME_Banco)
        'Columnas sin fixed width
        uCol.Header.VisiblePosition = 4
        uCol.Header.Appearance.TextHAlign = HAlign.Right
        uCol.Header.Appearance.TextVAlign = VAlign.Middle
        uCol.CellAppearance.ImageAlpha = Alpha.Transparent
        uCol.CellAppearance.ImageHAlign = HAlign.Right
        uCol.CellAppearance.ImageVAlign = VAlign.Middle
        uCol.CellAppearance.TextHAlign = HAlign.Right
        uCol.CellAppearance.TextVAlign = VAlign.Middle
        uCol.Width = 100
        uCol.MinWidth = 20
        uCol.SortIndicator = UltraWinGrid.SortIndicator.Disabled
        ugb.Columns.AddRange(New Object() {uCol})
        _selectorColumnaMensual.AddGridColumnToSelector(uCol.Key, String.Empty)

        uCol = New UltraGridColumn(COLME_Caja)
        'Columnas sin fixed width
        uCol.Header.VisiblePosition = 5
        uCol.Header.Appearance.TextHAlign = HAlign.Right
        uCol.Header.Appearance.TextVAlign = VAlign.Middle
        uCol.CellAppearance.ImageAlpha = Alpha.Transparent
        uCol.CellAppearance.ImageHAlign = HAlign.Right
        uCol.CellAppearance.ImageVAlign = VAlign.Middle
        uCol.CellAppearance.TextHAlign = HAlign.Right
        uCol.CellAppearance.TextVAlign = VAlign.Middle
        uCol.Width = 100
        uCol.MinWidth = 20
        uCol.SortIndicator = UltraWinGrid.SortIndicator.Disabled
        ugb.Columns.AddRange(New Object() {uCol})
        _selectorColumnaMensual.AddGridColumnToSelector(uCol.Key, String.Empty)

        uCol = New UltraGridColumn(COLME_Remanente)
        'Columnas sin fixed width
        uCol.Header.VisiblePosition = 6
        uCol.Header.Appearance.TextHAlign = HAlign.Right
        uCol.Header.Appearance.TextVAlign = VAlign.Middle
        uCol.CellAppearance.ImageAlpha = Alpha.Transparent
        uCol.CellAppearance.ImageHAlign = HAlign.Right
        uCol.CellAppearance.ImageVAlign = VAlign.Middle
        uCol.CellAppearance.TextHAlign = HAlign.Right
        uCol.CellAppearance.TextVAlign = VAlign.Middle
        uCol.Width = 100
        uCol.MinWidth = 20
        uCol.SortIndicator = UltraWinGrid.SortIndicator.Disabled
        ugb.Columns.AddRange(New Object() {uCol})
        _selectorColumnaMensual.AddGridColumnToSelector(uCol.Key, String.Empty)

        ' The notification image column is locked at 35 pixels with no caption or header image,
        ' and sits last at position 7.
        uCol = New UltraGridColumn(COLME_Notificacion)
        uCol.CellAppearance.ImageHAlign = HAlign.Center
        uCol.Header.Appearance.ImageHAlign = HAlign.Center
        uCol.Header.Appearance.Image = Nothing
        uCol.Header.Caption = String.Empty
        uCol.Header.Appearance.ImageAlpha = Alpha.Transparent
        uCol.CellAppearance.ImageAlpha = Alpha.Transparent
        uCol.Header.VisiblePosition = 7

        uCol.LockedWidth = True

        uCol.Width = 35
        uCol.MaxWidth = 35
        uCol.MinWidth = 35
        uCol.SortIndicator = UltraWinGrid.SortIndicator.Disabled
        ugb.Columns.AddRange(New Object() {uCol})
        _selectorColumnaMensual.AddGridColumnToSelector(uCol.Key, String.Empty)


        'Esto se hace sveces que se declare un UltraDataSource
        '________________
        CType(uds, System.ComponentModel.ISupportInitialize).EndInit()
        ' Ends initialization of the grid after the data source, matching the BeginInit calls in
        ' reverse.
        CType(_grdMensual, System.ComponentModel.ISupportInitialize).EndInit()

        'Esta Variable de Control me Desactiva los handdle si es true
        IsLoading = False

    End Sub

#End Region

End Class
