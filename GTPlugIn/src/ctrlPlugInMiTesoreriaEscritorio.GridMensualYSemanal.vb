' Builds the weekly grid's columns and fills the monthly and weekly treasury grids, with one row
' for each calendar month or week of the period held in SistemaPreferencias.ActualPeriodo. Both
' fill routines follow one pattern. They raise IsLoading, note which row to reactivate, clear the
' UltraDataSource inside BeginUpdate/EndUpdate, walk the period in date slices adding an
' eight-value row per slice, then restore the active row and lower IsLoading. Each added row is
' tagged with a FechaInicialUltimo holding its slice bounds, and rows are later found again by its
' FechaInicial. InicializarGridColumsSemanal has to run before ActualizarDataDelGridSemanal,
' because the fill casts the grid's DataSource to UltraDataSource and passes its values in the
' data source's column order.
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid


Imports QuameDor
Imports RalvoNia
Imports AlroVio
Imports CysaTo
Imports CysaTo.EntityClasses
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports GTAyudaDeIconos
Imports GTAccesoCapaDatosSoporte


Partial Public Class ctrlPlugInMiTesoreriaEscritorio
    Inherits ctrlPlugInBase

#Region " WinForm Designer "

#End Region


#Region " WinForm Designer "



#End Region

#Region " WinForm Designer "


#End Region

    ''' <summary>
    ''' Rebuilds the monthly grid from scratch. The first row starts on the period's first day, each
    ''' row ends at a month end, and the last month is clipped to the period's last day. Money cells
    ''' take the user's ColorParaRemanentesNegativos only when the value is below 0, so zero stays
    ''' black. Afterwards the row whose start equals dtActivoItemFecha is activated, or the first
    ''' row if none matches.
    ''' </summary>
    Private Sub ActualizarDataDelGridMensual(ByVal bEvitarReseleccionarActivo As Boolean, Optional ByVal dtActivoItemFecha As DateTime = Nothing)

        Dim objTesoreria As TesoreriaPeriodo
        ' Row values go to Rows.Add in column order: slot 0 stays empty, slots 1 to 6 hold
        ' formatted money or "-", and slot 7 holds the notification bitmap.
        Dim arrayValores(7) As Object
        ' Raw amounts behind slots 1 to 6, kept as numbers so their sign can drive the cell
        ' colors; slot 0 is never used.
        Dim dblValoresTotales(6) As Double
        Dim dtDesde As DateTime = Nothing
        Dim dtHasta As DateTime = Nothing
        Dim bControlLazo As Boolean = False
        Dim objEmpresaSeleccionada As EmpresaSeleccionada = Nothing
        Dim objUsuarioConectado As UsuarioConectado = Nothing
        Dim objUsuarioActual As UsuarioEntity = Nothing

        Dim bmpNotificacion As Bitmap = Nothing
        Dim nroIcono As Integer = -1

        Dim objRowActive As UltraGridRow = Nothing
        Dim objRow As UltraGridRow = Nothing

        ' IsLoading stays raised for the whole rebuild, including the final ActiveRow change, so
        ' handlers that test it skip the intermediate states.
        IsLoading = True

        If bEvitarReseleccionarActivo Then
            'Me tiene que haber una fila activa sino es como si no existiera
            If (_grdMensual.ActiveRow IsNot Nothing) And (dtActivoItemFecha.Year < 2000) Then
                dtActivoItemFecha = CType(_grdMensual.ActiveRow.Tag, FechaInicialUltimo).FechaInicial
            End If
        End If

        objEmpresaSeleccionada = SistemaPreferencias.EmpresaSeleccionada
        objUsuarioConectado = SistemaPreferencias.UsuarioConectado
        objUsuarioActual = SistemaPreferencias.UsuarioConectado.Usuario

        objTesoreria = SistemaPreferencias.ActualPeriodo

        dtDesde = SistemaPreferencias.ActualPeriodo.FechaPeriodoInicialDia

        ' The first slice ends at the month end of the period's first day without being clipped,
        ' which is why the balance lookup below can find dtHasta past the period's end.
        dtHasta = CalendarioInfo.ObtenerUltimoDiaDelMes(dtDesde)
        bControlLazo = False


        ' One shared bitmap, sized to the user's row height, goes on the Banco, Caja and Remanente
        ' cells of every row that has figures.
        bmpNotificacion = IconoParaGrid.ObtenerBaseIconoParaVisualizarDetalles(SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)

        'DEJO DE HACER A LA PANTALLA LA ACTUALIZACION VISUAL
        'y devuelvo el foco a la pantalla para que se redibuje cuando corresponda
        _grdMensual.BeginUpdate()


        'borra la data anterior
        CType(_grdMensual.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Clear()


        ' Each pass adds one row for dtDesde to dtHasta and then advances. The loop ends after the
        ' row that ends exactly on the period's last day, or when clipping leaves an empty slice.
        ' Example: a period from 5 Jan to 20 Jan gives one row, 5 Jan to 31 Jan. The next slice, 1
        ' Feb to 28 Feb, is clipped to end on 20 Jan, which is before its start, so the loop
        ' stops.
        While Not bControlLazo

            arrayValores(0) = Nothing

            ' A slice that ends before the company's opening balance date has no figures: it shows
            ' "-" in every money column and has no icon. A slice that only partly reaches past
            ' that date is still computed in full.
            If dtHasta >= objEmpresaSeleccionada.FechaSaldoInicial() Then


                dblValoresTotales(1) = objTesoreria.ObtenerPeriodoCobro(dtDesde, dtHasta)
                arrayValores(1) = PresentacionNumeros.GetDoubleAsMoneyString(dblValoresTotales(1))

                dblValoresTotales(2) = objTesoreria.ObtenerPeriodoPago(dtDesde, dtHasta)
                arrayValores(2) = PresentacionNumeros.GetDoubleAsMoneyString(dblValoresTotales(2))

                ' The net of the slice is a plain sum: with collections of 1500 and payments of
                ' -2000 the total is -500, which is then shown in the negative color.
                dblValoresTotales(3) = dblValoresTotales(1) + dblValoresTotales(2)
                arrayValores(3) = PresentacionNumeros.GetDoubleAsMoneyString(dblValoresTotales(3))


                ' Banco and Caja are balances on a single day, not sums over the slice. The day is
                ' the slice end, or the period's last day when the unclipped first slice runs past
                ' it, so Dia is only asked for days inside the period.
                If dtHasta > objTesoreria.FechaPeriodoUltimoDia Then
                    dblValoresTotales(4) = objTesoreria.Dia(objTesoreria.FechaPeriodoUltimoDia).Banco
                    dblValoresTotales(5) = objTesoreria.Dia(objTesoreria.FechaPeriodoUltimoDia).Caja
                Else
                    dblValoresTotales(4) = objTesoreria.Dia(dtHasta).Banco

                    dblValoresTotales(5) = objTesoreria.Dia(dtHasta).Caja
                End If

                arrayValores(4) = PresentacionNumeros.GetDoubleAsMoneyString(dblValoresTotales(4))

                arrayValores(5) = PresentacionNumeros.GetDoubleAsMoneyString(dblValoresTotales(5))

                ' Remanente is bank plus cash on that same day.
                dblValoresTotales(6) = dblValoresTotales(4) + dblValoresTotales(5)

                arrayValores(6) = PresentacionNumeros.GetDoubleAsMoneyString(dblValoresTotales(6))


                ' The icon number is kept on its own as well as turned into a bitmap; the "-"
                ' branch forces it to 0.
                nroIcono = objTesoreria.ObtenerPeriodoNotificaciones(dtDesde, dtHasta)

                arrayValores(7) = IconoParaGrid.ObtenerIconoParaNotificacionSimbol(nroIcono, _
                    SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)

            Else
                arrayValores(1) = "-"
                arrayValores(2) = "-"
                arrayValores(3) = "-"
                arrayValores(4) = "-"
                arrayValores(5) = "-"
                arrayValores(6) = "-"

                arrayValores(7) = Nothing
                nroIcono = 0

            End If

            'Agrega la data

            CType(_grdMensual.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Add(arrayValores)
            ' The data row just added is read back as the grid's last row, so this relies on new
            ' data rows appearing last in _grdMensual.Rows.
            objRow = _grdMensual.Rows(_grdMensual.Rows.Count - 1)
            ' SelecionarActualFechaGridMensual and the reselect logic at the top both match rows
            ' by this tag's FechaInicial.
            objRow.Tag = New FechaInicialUltimo(dtDesde, dtHasta)
            ' The raw notification number sits on the cell tag next to its bitmap; it is 0 for
            ' slices without figures.
            objRow.Cells(COLME_Notificacion).Tag = nroIcono
            'Setea las apariencias de las filas
            'Si el periodo seleccionoado existe(o sea no tiene vacios) pone el ícono de 
            'Visualizar en los rubros que tienen que tenble conection, sino pone transparente
            If dtHasta >= objEmpresaSeleccionada.FechaSaldoInicial Then
                'alterar las tres apariencia con las del iconos del visualizador de gasto
                objRow.Cells(COLME_Banco).Appearance.Image = bmpNotificacion
                ' Only the three balance cells get the details image; the flow columns never do.
                objRow.Cells(COLME_Caja).Appearance.Image = bmpNotificacion
                objRow.Cells(COLME_Remanente).Appearance.Image = bmpNotificacion
            End If

            'Pone el color negativo a las columnas que estan en numero negativo
            If dtHasta >= objEmpresaSeleccionada.FechaSaldoInicial Then

                'Color a los cobros  mensuales
                objRow.Cells(COLME_CobrosMensuales).Appearance.ForeColor = IIf(dblValoresTotales(1) >= 0, Color.Black, objUsuarioConectado.ColorParaRemanentesNegativos)

                'Color a los pagos mensuales
                objRow.Cells(COLME_PagoMensuales).Appearance.ForeColor = IIf(dblValoresTotales(2) >= 0, Color.Black, objUsuarioConectado.ColorParaRemanentesNegativos)

                'Color a los totales mensuales
                objRow.Cells(COLME_TotalMensual).Appearance.ForeColor = IIf(dblValoresTotales(3) >= 0, Color.Black, objUsuarioConectado.ColorParaRemanentesNegativos)

                'Color al banco
                objRow.Cells(COLME_Banco).Appearance.ForeColor = IIf(dblValoresTotales(4) >= 0, Color.Black, objUsuarioConectado.ColorParaRemanentesNegativos)

                'Color a Caja
                objRow.Cells(COLME_Caja).Appearance.ForeColor = IIf(dblValoresTotales(5) >= 0, Color.Black, objUsuarioConectado.ColorParaRemanentesNegativos)


                'Color al remanente(Caja+Banco)
                objRow.Cells(COLME_Remanente).Appearance.ForeColor = IIf(dblValoresTotales(6) >= 0, Color.Black, objUsuarioConectado.ColorParaRemanentesNegativos)

            Else
                'Quiere decir que el periodo está todo vacio entonces pongor color negro a las columnas
                objRow.Cells(COLME_CobrosMensuales).Appearance.ForeColor = Color.Black
                ' At this point dblValoresTotales still holds the previous slice's numbers, so "-"
                ' rows get a fixed black color instead of a sign test.
                objRow.Cells(COLME_PagoMensuales).Appearance.ForeColor = Color.Black
                objRow.Cells(COLME_TotalMensual).Appearance.ForeColor = Color.Black
                objRow.Cells(COLME_Banco).Appearance.ForeColor = Color.Black
                objRow.Cells(COLME_Caja).Appearance.ForeColor = Color.Black
                objRow.Cells(COLME_Remanente).Appearance.ForeColor = Color.Black

            End If



            'Guarda la fila activa objetivo
            If dtDesde = dtActivoItemFecha Then
                ' Slice starts strictly increase, so at most one row can match the target date.
                objRowActive = objRow
            End If

            'Se fija si llego al final del  loop
            If dtHasta = objTesoreria.FechaPeriodoUltimoDia Then
                ' This is the normal exit: this slice ended exactly on the period's last day.
                bControlLazo = True
            Else
                'prepara la proxima fecha del loop
                dtDesde = dtHasta.AddDays(1)
                ' The next slice runs to the following month end and is clipped to the period's
                ' last day. For example, starting on 1 Mar in a period ending 10 Mar, the slice
                ' becomes 1 Mar to 10 Mar, and the equality test above ends the loop after that
                ' row.
                dtHasta = CalendarioInfo.ObtenerUltimoDiaDelMes(dtDesde)
                If dtHasta > objTesoreria.FechaPeriodoUltimoDia Then
                    dtHasta = objTesoreria.FechaPeriodoUltimoDia
                    If dtHasta < dtDesde Then
                        ' Reached only when the previous slice already ran past the period's last
                        ' day, as the unclipped first month can.
                        bControlLazo = True
                    End If
                End If
            End If

        End While
        'HACE VISIBLE LA PANTALLA Y LA REDIBUJA
        _grdMensual.EndUpdate()


        ' Reactivation happens after EndUpdate. With no matching row the first row is activated,
        ' and an empty grid is left without a new active row.
        If objRowActive Is Nothing Then
            If _grdMensual.Rows.Count > 0 Then
                _grdMensual.ActiveRow = _grdMensual.Rows(0)
            End If
        Else
            _grdMensual.ActiveRow = objRowActive
        End If

        IsLoading = False

    End Sub


    ''' <summary>
    ''' Activates the first monthly row whose start date equals _dtActualSelecionadaMes and
    ''' refreshes the grid. If no row matches, the active row is left unchanged. Every row tag must
    ''' be a FechaInicialUltimo, as ActualizarDataDelGridMensual sets it.
    ''' </summary>
    Private Sub SelecionarActualFechaGridMensual()

        Dim objFilaUltraGrid As UltraGridRow = Nothing
        For Each objFilaUltraGrid In _grdMensual.Rows

            If CType(objFilaUltraGrid.Tag, FechaInicialUltimo).FechaInicial = _dtActualSelecionadaMes Then

                _grdMensual.ActiveRow = objFilaUltraGrid
                _grdMensual.Refresh()

                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Gives the weekly grid a new data source and column selector, then defines eight band columns
    ''' whose keys and order match the values ActualizarDataDelGridSemanal adds per row. Every
    ''' column has sorting disabled. The first and last columns are image columns with locked
    ''' widths, the six money columns in between are right-aligned, and every column except the
    ''' first is registered with the selector.
    ''' </summary>
    Private Sub InicializarGridColumsSemanal()

        Dim objBandPrincipalGrd As Infragistics.Win.UltraWinGrid.UltraGridBand
        Dim objColumnaUltragrid As Infragistics.Win.UltraWinGrid.UltraGridColumn
        Dim objDataSourceSemanal As Infragistics.Win.UltraWinDataSource.UltraDataSource

        objBandPrincipalGrd = _grdSemanal.DisplayLayout.Bands(0)

        IsLoading = True 'Para que ningún evento de acciones del grid o fuentes de datos sean ejecutados

        _selectorColumnaSemanal.Clear()
        ' The old selector is cleared before being replaced by one bound to _grdSemanal.
        _selectorColumnaSemanal = New RalvoNia.SelectorColumna(_grdSemanal)

        objDataSourceSemanal = New Infragistics.Win.UltraWinDataSource.UltraDataSource
        ' The weekly fill casts DataSource back to UltraDataSource, so it depends on this
        ' assignment having been made.
        _grdSemanal.DataSource = objDataSourceSemanal


        ' The init brackets open with the grid and then the data source, and close in the reverse
        ' order around all of the column setup.
        _grdSemanal.BeginInit()
        objDataSourceSemanal.BeginInit()

        'Agrega las columnas no visibles al data source

        objDataSourceSemanal.Band.Columns.Add(COLSE_NroSemana, GetType(Bitmap))
        ' The order of these data columns fixes the slots of the value array in the weekly fill: 0
        ' is the week image, 1 to 6 are money strings and 7 is the notification image.
        objDataSourceSemanal.Band.Columns.Add(COLSE_CobrosSemanales, GetType(String))
        objDataSourceSemanal.Band.Columns.Add(COLSE_PagoSemanales, GetType(String))
        objDataSourceSemanal.Band.Columns.Add(COLSE_TotalSemanal, GetType(String))
        objDataSourceSemanal.Band.Columns.Add(COLSE_Banco, GetType(String))
        objDataSourceSemanal.Band.Columns.Add(COLSE_Caja, GetType(String))
        objDataSourceSemanal.Band.Columns.Add(COLSE_Remanente, GetType(String))
        objDataSourceSemanal.Band.Columns.Add(COLSE_Notificacion, GetType(Bitmap))

        ' Band columns reuse the data column keys, while VisiblePosition sets the on-screen order
        ' separately.
        objColumnaUltragrid = New UltraGridColumn(COLSE_NroSemana) 'Crea la columna

        With objColumnaUltragrid

            'Hace que el centrado sea flotante y no un centrado parejo
            .CellAppearance.ImageHAlign = HAlign.Center
            .Header.VisiblePosition = 0 'Pone la columna con el número y lo deja como primer columna
            .Header.Appearance.TextHAlign = HAlign.Center 'El Caption de la columna del grid es centrado
            .Header.Caption = String.Empty
            .Header.Appearance.ImageAlpha = Alpha.Opaque
            .CellAppearance.ImageAlpha = Alpha.Opaque
            'Pone el ancho de la columna fijo
            .LockedWidth = True
            ' Width, MaxWidth and MinWidth are all 80 and LockedWidth is set, so the column stays
            ' at exactly 80.
            .Width = 80
            .MaxWidth = 80
            .MinWidth = 80

            .SortIndicator = SortIndicator.Disabled
            objBandPrincipalGrd.Columns.AddRange(New UltraGridColumn() {objColumnaUltragrid})

        End With


        'Cobros (Los ingresos) Semanales

        objColumnaUltragrid = New UltraGridColumn(COLSE_CobrosSemanales)

        With objColumnaUltragrid

            .Header.VisiblePosition = 1
            .Header.Appearance.TextHAlign = HAlign.Right
            .CellAppearance.TextHAlign = HAlign.Right
            .Width = 100
            .MinWidth = 20

            .SortIndicator = SortIndicator.Disabled
            objBandPrincipalGrd.Columns.AddRange(New UltraGridColumn() {objColumnaUltragrid})
            ' Registered in the selector with an empty second argument, like every following
            ' column; the week image column is the only one left out.
            _selectorColumnaSemanal.AddGridColumnToSelector(objColumnaUltragrid.Key, String.Empty)

        End With


        'Pagos Semanales
        objColumnaUltragrid = New UltraGridColumn(COLSE_PagoSemanales)

        With objColumnaUltragrid

            .Header.VisiblePosition = 2
            .Header.Appearance.TextHAlign = HAlign.Right
            .CellAppearance.TextHAlign = HAlign.Right
            .Width = 100
            .MinWidth = 20

            .SortIndicator = SortIndicator.Disabled
            objBandPrincipalGrd.Columns.AddRange(New UltraGridColumn() {objColumnaUltragrid})
            _selectorColumnaSemanal.AddGridColumnToSelector(objColumnaUltragrid.Key, String.Empty)

        End With

        'Totales Semanales
        objColumnaUltragrid = New UltraGridColumn(COLSE_TotalSemanal)

        With objColumnaUltragrid

            .Header.VisiblePosition = 3
            .Header.Appearance.TextHAlign = HAlign.Right
            .CellAppearance.TextHAlign = HAlign.Right
            .Width = 100
            .MinWidth = 20

            .SortIndicator = SortIndicator.Disabled
            objBandPrincipalGrd.Columns.AddRange(New UltraGridColumn() {objColumnaUltragrid})
            _selectorColumnaSemanal.AddGridColumnToSelector(objColumnaUltragrid.Key, String.Empty)

        End With

        'Banco
        objColumnaUltragrid = New UltraGridColumn(COLSE_Banco)

        With objColumnaUltragrid

            ' The three balance columns also align their cell images right and middle; the fill
            ' code places the details icon there.
            .Header.VisiblePosition = 4
            .Header.Appearance.TextHAlign = HAlign.Right
            .Header.Appearance.TextVAlign = VAlign.Middle
            .CellAppearance.ImageAlpha = Alpha.Opaque
            .CellAppearance.ImageHAlign = HAlign.Right
            .CellAppearance.ImageVAlign = VAlign.Middle
            .CellAppearance.TextHAlign = HAlign.Right
            .CellAppearance.TextVAlign = VAlign.Middle
            .Width = 100
            .MinWidth = 20

            .SortIndicator = SortIndicator.Disabled
            objBandPrincipalGrd.Columns.AddRange(New UltraGridColumn() {objColumnaUltragrid})
            _selectorColumnaSemanal.AddGridColumnToSelector(objColumnaUltragrid.Key, String.Empty)

        End With

        objColumnaUltragrid = New UltraGridColumn(COLSE_Caja)

        With objColumnaUltragrid

            'Se corta el titulo con punto porque sino se prende fuego la columna
            .Header.Caption = "Caja."
            .Header.VisiblePosition = 5
            .Header.Appearance.TextHAlign = HAlign.Right
            .Header.Appearance.TextVAlign = VAlign.Middle
            .CellAppearance.ImageAlpha = Alpha.Opaque
            .CellAppearance.ImageHAlign = HAlign.Right
            .CellAppearance.ImageVAlign = VAlign.Middle
            .CellAppearance.TextHAlign = HAlign.Right
            .CellAppearance.TextVAlign = VAlign.Middle
            .Width = 100
            .MinWidth = 20
            .SortIndicator = SortIndicator.Disabled
            objBandPrincipalGrd.Columns.AddRange(New UltraGridColumn() {objColumnaUltragrid})
            _selectorColumnaSemanal.AddGridColumnToSelector(objColumnaUltragrid.Key, String.Empty)

        End With


        'Remanente
        objColumnaUltragrid = New UltraGridColumn(COLSE_Remanente)

        With objColumnaUltragrid

            .Header.VisiblePosition = 6
            .Header.Appearance.TextHAlign = HAlign.Right
            .Header.Appearance.TextVAlign = VAlign.Middle
            .CellAppearance.ImageAlpha = Alpha.Opaque
            .CellAppearance.ImageHAlign = HAlign.Right
            .CellAppearance.ImageVAlign = VAlign.Middle
            .CellAppearance.TextHAlign = HAlign.Right
            .CellAppearance.TextVAlign = VAlign.Middle
            .Width = 100
            .MinWidth = 20
            .SortIndicator = SortIndicator.Disabled
            objBandPrincipalGrd.Columns.AddRange(New UltraGridColumn() {objColumnaUltragrid})
            _selectorColumnaSemanal.AddGridColumnToSelector(objColumnaUltragrid.Key, String.Empty)

        End With

        'Icono de las notificaciones
        objColumnaUltragrid = New UltraGridColumn(COLSE_Notificacion)

        With objColumnaUltragrid

            .CellAppearance.ImageHAlign = HAlign.Center
            .Header.Appearance.ImageHAlign = HAlign.Center
            .Header.Appearance.Image = Nothing
            .Header.Caption = String.Empty
            .Header.Appearance.ImageAlpha = Alpha.Opaque
            .CellAppearance.ImageAlpha = Alpha.Opaque
            .Header.VisiblePosition = 7
            'Pone el ancho de la columna fijo
            .LockedWidth = True
            ' Locked to 35 in the same way the first column is locked to 80.
            .Width = 35
            .MaxWidth = 35
            .MinWidth = 35

            .SortIndicator = SortIndicator.Disabled
            objBandPrincipalGrd.Columns.AddRange(New UltraGridColumn() {objColumnaUltragrid})
            _selectorColumnaSemanal.AddGridColumnToSelector(objColumnaUltragrid.Key, String.Empty)

        End With

        objDataSourceSemanal.EndInit()
        _grdSemanal.EndInit()

        IsLoading = False

    End Sub

    ''' <summary>
    ''' Same rebuild as the monthly grid, but the period is cut into weeks. The first slice ends at
    ''' the week end of the period's first day, and each later slice spans seven days, clipped to
    ''' the period's last day. The reselect rules, the "-" rows before the opening balance date and
    ''' the coloring all work as in ActualizarDataDelGridMensual.
    ''' </summary>
    Private Sub ActualizarDataDelGridSemanal(ByVal bEvitarReseleccionarActivo As Boolean, Optional ByVal dtActivoItemFecha As DateTime = Nothing)

        Dim objTesoreria As TesoreriaPeriodo
        Dim arrayValores(7) As Object
        Dim dblValoresTotales(6) As Double
        Dim dtDesde As DateTime = Nothing
        Dim dtHasta As DateTime = Nothing
        Dim bControlLazo As Boolean = False
        Dim objEmpresaSeleccionada As EmpresaSeleccionada = Nothing
        Dim objUsuarioConectado As UsuarioConectado = Nothing
        Dim objUsuarioActual As UsuarioEntity = Nothing

        Dim bmpNotificacion As Bitmap = Nothing
        Dim nroIcono As Integer = -1

        Dim objRowActive As UltraGridRow = Nothing
        Dim objRow As UltraGridRow = Nothing

        IsLoading = True

        If bEvitarReseleccionarActivo Then
            'Me tiene que haber una fila activa sino es como si no existiera
            If (_grdSemanal.ActiveRow IsNot Nothing) And (dtActivoItemFecha.Year < 2000) Then
                dtActivoItemFecha = CType(_grdSemanal.ActiveRow.Tag, FechaInicialUltimo).FechaInicial
            End If
        End If

        objEmpresaSeleccionada = SistemaPreferencias.EmpresaSeleccionada
        objUsuarioConectado = SistemaPreferencias.UsuarioConectado
        objUsuarioActual = SistemaPreferencias.UsuarioConectado.Usuario

        objTesoreria = SistemaPreferencias.ActualPeriodo

        ' Starts from objTesoreria, which is the same object the monthly routine reads through
        ' SistemaPreferencias.ActualPeriodo.
        dtDesde = objTesoreria.FechaPeriodoInicialDia

        dtHasta = CalendarioInfo.ObtenerUltimoDiaDelSemana(dtDesde)
        bControlLazo = False


        bmpNotificacion = IconoParaGrid.ObtenerBaseIconoParaVisualizarDetalles(SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)

        'DEJO DE HACER A LA PANTALLA LA ACTUALIZACION VISUAL
        'y devuelvo el foco a la pantalla para que se redibuje cuando corresponda
        _grdSemanal.BeginUpdate()


        'borra la data anterior
        CType(_grdSemanal.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Clear()

        ' Each pass adds one week row. Unlike the monthly loop, the only exit is a clipped slice
        ' whose end falls before its start.
        While Not bControlLazo

            arrayValores(0) = Nothing


            ' Weeks that end before the opening balance date show "-" and no icon, as in the
            ' monthly grid.
            If dtHasta >= objEmpresaSeleccionada.FechaSaldoInicial Then


                dblValoresTotales(1) = objTesoreria.ObtenerPeriodoCobro(dtDesde, dtHasta)
                arrayValores(1) = PresentacionNumeros.GetDoubleAsMoneyString(dblValoresTotales(1))

                dblValoresTotales(2) = objTesoreria.ObtenerPeriodoPago(dtDesde, dtHasta)
                arrayValores(2) = PresentacionNumeros.GetDoubleAsMoneyString(dblValoresTotales(2))

                dblValoresTotales(3) = dblValoresTotales(1) + dblValoresTotales(2)
                arrayValores(3) = PresentacionNumeros.GetDoubleAsMoneyString(dblValoresTotales(3))


                ' If the unclipped first week ends after the period does, the balances are taken
                ' from the period's last day.
                If dtHasta > objTesoreria.FechaPeriodoUltimoDia Then
                    dblValoresTotales(4) = objTesoreria.Dia(objTesoreria.FechaPeriodoUltimoDia).Banco

                    dblValoresTotales(5) = objTesoreria.Dia(objTesoreria.FechaPeriodoUltimoDia).Caja
                Else
                    dblValoresTotales(4) = objTesoreria.Dia(dtHasta).Banco

                    dblValoresTotales(5) = objTesoreria.Dia(dtHasta).Caja
                End If

                arrayValores(4) = PresentacionNumeros.GetDoubleAsMoneyString(dblValoresTotales(4))

                arrayValores(5) = PresentacionNumeros.GetDoubleAsMoneyString(dblValoresTotales(5))

                dblValoresTotales(6) = dblValoresTotales(4) + dblValoresTotales(5)

                arrayValores(6) = PresentacionNumeros.GetDoubleAsMoneyString(dblValoresTotales(6))

                nroIcono = objTesoreria.ObtenerPeriodoNotificaciones(dtDesde, dtHasta)

                arrayValores(7) = IconoParaGrid.ObtenerIconoParaNotificacionSimbol(nroIcono, _
                    SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)

            Else
                arrayValores(1) = "-"
                arrayValores(2) = "-"
                arrayValores(3) = "-"
                arrayValores(4) = "-"
                arrayValores(5) = "-"
                arrayValores(6) = "-"

                arrayValores(7) = Nothing
                nroIcono = 0
            End If

            'Agrega la data

            CType(_grdSemanal.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Add(arrayValores)
            ' Relies on the newly added data row appearing as the grid's last row.
            objRow = _grdSemanal.Rows(_grdSemanal.Rows.Count - 1)
            objRow.Tag = New FechaInicialUltimo(dtDesde, dtHasta)
            ' Stores the raw notification number, which is 0 for weeks without figures.
            objRow.Cells(COLSE_Notificacion).Tag = nroIcono
            'Setea las apariencias de las filas

            'Si el periodo seleccionoado existe(o sea no tiene vacios) pone el ícono de 
            'Visualizar en los rubros que tienen que tenble conection, sino pone transparente
            If dtHasta >= objEmpresaSeleccionada.FechaSaldoInicial Then
                'alterar las tres apariencia con las del iconos del visualizador de gasto
                objRow.Cells(COLSE_Banco).Appearance.Image = bmpNotificacion
                objRow.Cells(COLSE_Caja).Appearance.Image = bmpNotificacion
                objRow.Cells(COLSE_Remanente).Appearance.Image = bmpNotificacion
            End If

            'Pone el color negativo a las columnas que estan en numero negativo
            If dtHasta >= objEmpresaSeleccionada.FechaSaldoInicial Then

                'Color a los cobros semanales
                objRow.Cells(COLSE_CobrosSemanales).Appearance.ForeColor = IIf(dblValoresTotales(1) >= 0, Color.Black, objUsuarioConectado.ColorParaRemanentesNegativos)

                'Color a los pagos semanales
                objRow.Cells(COLSE_PagoSemanales).Appearance.ForeColor = IIf(dblValoresTotales(2) >= 0, Color.Black, objUsuarioConectado.ColorParaRemanentesNegativos)

                'Color a los totales semanales
                objRow.Cells(COLSE_TotalSemanal).Appearance.ForeColor = IIf(dblValoresTotales(3) >= 0, Color.Black, objUsuarioConectado.ColorParaRemanentesNegativos)

                'Color al banco
                objRow.Cells(COLSE_Banco).Appearance.ForeColor = IIf(dblValoresTotales(4) >= 0, Color.Black, objUsuarioConectado.ColorParaRemanentesNegativos)

                'Color a Caja
                objRow.Cells(COLSE_Caja).Appearance.ForeColor = IIf(dblValoresTotales(5) >= 0, Color.Black, objUsuarioConectado.ColorParaRemanentesNegativos)


                'Color al remanente(Caja+Banco)
                objRow.Cells(COLSE_Remanente).Appearance.ForeColor = IIf(dblValoresTotales(6) >= 0, Color.Black, objUsuarioConectado.ColorParaRemanentesNegativos)

            Else
                'Quiere decir que el periodo está todo vacio entonces pongor color negro a las columnas
                objRow.Cells(COLSE_CobrosSemanales).Appearance.ForeColor = Color.Black
                ' dblValoresTotales may still hold an earlier week's numbers here, so these rows
                ' get a fixed black color.
                objRow.Cells(COLSE_PagoSemanales).Appearance.ForeColor = Color.Black
                objRow.Cells(COLSE_TotalSemanal).Appearance.ForeColor = Color.Black
                objRow.Cells(COLSE_Banco).Appearance.ForeColor = Color.Black
                objRow.Cells(COLSE_Caja).Appearance.ForeColor = Color.Black
                objRow.Cells(COLSE_Remanente).Appearance.ForeColor = Color.Black
            End If


            'Guarda la fila activa objetivo
            If dtDesde = dtActivoItemFecha Then
                ' Week starts strictly increase, so at most one row matches.
                objRowActive = objRow
            End If

            'Se fija si llego al final del  loop
            'prepara la proxima fecha del loop
            dtDesde = dtHasta.AddDays(1)
            ' The end moves a full seven days from the previous end, not from the new start.
            ' Example: a first slice ending on day 5 in a period ending on day 20 gives rows 1–5,
            ' 6–12, 13–19 and 20–20. The next start, 21, then meets an end clipped to 20, so the
            ' loop stops.
            dtHasta = dtHasta.AddDays(7)
            If dtHasta > objTesoreria.FechaPeriodoUltimoDia Then
                dtHasta = objTesoreria.FechaPeriodoUltimoDia
                If dtHasta < dtDesde Then
                    ' Because there is no equality exit, the loop always ends here, one pass after
                    ' the row that reaches the period's last day.
                    bControlLazo = True
                End If
            End If

        End While


        'HACE VISIBLE LA PANTALLA Y LA REDIBUJA
        _grdSemanal.EndUpdate()

        ' As in the monthly grid, the target week is activated, or the first row if none matches.
        If objRowActive Is Nothing Then
            If _grdSemanal.Rows.Count > 0 Then
                _grdSemanal.ActiveRow = _grdSemanal.Rows(0)
            End If
        Else
            _grdSemanal.ActiveRow = objRowActive
        End If

        IsLoading = False

    End Sub

End Class
