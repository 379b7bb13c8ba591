' Fills the treasury desk grids with display text and applies the color scheme to the control's
' buttons. In the monthly, weekly and daily grids, each row's name or number cell is redrawn as an
' image through DrawNroImageSemanal, and localized tooltips go on its value cells. Each row takes
' its date range from the row Tag and its notification count from the notification cell's Tag, so
' those tags must be filled before these methods run. A period that ends before the selected
' company's initial balance date gets one shared message on all its value cells instead of the
' normal tooltips. The daily treasury grid is labelled per entry from the type, status and
' counterpart tags, and its single total row follows the same date rule; LlevarColores then colors
' six buttons and repaints.
Imports tabPage = Infragistics.Win.UltraWinTabControl.UltraTabPageControl
Imports System.Drawing
Imports Infragistics.Win.UltraWinGrid

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinSchedule
Imports Infragistics.Win.UltraWinTabControl
Imports RalvoNia.VariablesDelSistema
Imports AlroVio.SistemaPreferencias

Imports MitaVo
Imports GTReportes

Imports DorraVik

Imports MimeNix
Imports RalvoNia
Imports GTReportes.ReporteTesoreria
Imports GTAccesoCapaDatosSoporte
Imports CysaTo

Partial Public Class ctrlPlugInMiTesoreriaEscritorio
    Inherits ctrlPlugInBase

#Region "Llevar Texto"
    ''' <summary>
    ''' Runs the four text routines. Each one reads only tags and fields that are already set, and
    ''' none writes anything another reads, so their order does not change the result. Re-running
    ''' this after the active row changes redraws the images with the new active-row flag.
    ''' </summary>
    Private Sub LlevarTextoGrids()
        Me.LlevarTextoGridMeses()
        Me.LlevarTextoGridSemanes()
        Me.LlevarTextoGridDias()

        Me.LlevarTextoTesoreriaDiaria()
    End Sub

    ''' <summary>
    ''' Monthly grid. Each row's Tag must be a FechaInicialUltimo with the month's first and last
    ''' date. A Nothing Tag makes the first property access throw. The notification cell's Tag is
    ''' converted to Integer, so a Nothing tag there counts as zero notifications.
    ''' </summary>
    Private Sub LlevarTextoGridMeses()
        Dim oFechasSeleccionadas As FechaInicialUltimo = Nothing
        ' The -1 starting value is never read, because every iteration overwrites it before the
        ' Select Case uses it.
        Dim nNumeroDeNotificaiones As Integer = -1

        Dim oRow As UltraGridRow = Nothing

        Dim sMensaje As String = String.Empty

        For Each oRow In Me._grdMensual.Rows
            oFechasSeleccionadas = oRow.Tag
            nNumeroDeNotificaiones = oRow.Cells(COLME_Notificacion).Tag

            ' The cell value becomes the image built from the long month name and the year of the
            ' first date. The third argument is True only for the grid's active row, so the image
            ' is computed from whichever row is active at call time.
            oRow.Cells(COLME_NombreMes).Value = Me.DrawNroImageSemanal(CalendarioInfo.ObtenerMesDelAnoLargo(oFechasSeleccionadas.FechaInicial.Month), _
                                                                        oFechasSeleccionadas.FechaInicial.Year.ToString, oRow Is Me._grdMensual.ActiveRow)

            ' Shows the month's range as two short dates joined by " - ", the first and the last
            ' day of the period.
            oRow.Cells(COLME_NombreMes).ToolTipText = CalendarioInfo.ObtenerFechaCorto(oFechasSeleccionadas.FechaInicial) & _
                                                        " - " & CalendarioInfo.ObtenerFechaCorto(oFechasSeleccionadas.FechaUltimo)

            ' Comparing the period's last date means a month that only partly falls after the
            ' initial balance date still counts as covered. With a balance date of 15 March, the
            ' March row (1 to 31 March) enters this branch, while February, which ends before the
            ' 15th, takes the Else branch.
            If (oFechasSeleccionadas.FechaUltimo >= AlroVio.SistemaPreferencias.EmpresaSeleccionada.FechaSaldoInicial) Then
                ' Only the three balance cells get text 15025 here. The income, payment and total
                ' cells are not assigned in this branch, so any tooltip they already carry stays
                ' as it is.
                oRow.Cells(COLME_Banco).ToolTipText = SoporteDeIdiomas.TomarTexto(15025)
                oRow.Cells(COLME_Caja).ToolTipText = SoporteDeIdiomas.TomarTexto(15025)
                oRow.Cells(COLME_Remanente).ToolTipText = SoporteDeIdiomas.TomarTexto(15025)

                ' A count of 0 gives text 15005. Counts above 1 use text 37401 and exactly 1 uses
                ' 37402, both with the count passed as argument, so a tag of 3 calls
                ' TomarTextoConArgs(37401, "3"). A negative count matches no Case and leaves the
                ' notification tooltip untouched.
                Select Case nNumeroDeNotificaiones
                    Case 0
                        oRow.Cells(COLME_Notificacion).ToolTipText = SoporteDeIdiomas.TomarTexto(15005)
                    Case Is > 0
                        If (nNumeroDeNotificaiones > 1) Then
                            oRow.Cells(COLME_Notificacion).ToolTipText = SoporteDeIdiomas.TomarTextoConArgs(37401, nNumeroDeNotificaiones.ToString)
                        Else
                            oRow.Cells(COLME_Notificacion).ToolTipText = SoporteDeIdiomas.TomarTextoConArgs(37402, nNumeroDeNotificaiones.ToString)
                        End If
                End Select
            Else
                ' The same text 37425 goes on all seven value cells, so every column of a period
                ' before the initial balance date shows the same explanation.
                sMensaje = SoporteDeIdiomas.TomarTexto(37425)
                oRow.Cells(COLME_CobrosMensuales).ToolTipText = sMensaje
                oRow.Cells(COLME_PagoMensuales).ToolTipText = sMensaje
                oRow.Cells(COLME_TotalMensual).ToolTipText = sMensaje

                oRow.Cells(COLME_Banco).ToolTipText = sMensaje
                oRow.Cells(COLME_Caja).ToolTipText = sMensaje
                oRow.Cells(COLME_Remanente).ToolTipText = sMensaje

                oRow.Cells(COLME_Notificacion).ToolTipText = sMensaje
            End If
        Next
    End Sub

    ''' <summary>
    ''' Weekly grid. It follows the monthly routine step by step, with COLSE columns, text ids 37403
    ''' and 37404 for the notification counts, and the week number in place of the month name.
    ''' </summary>
    Private Sub LlevarTextoGridSemanes()
        Dim oFechasSeleccionadas As FechaInicialUltimo = Nothing
        Dim nNumeroDeNotificaiones As Integer = -1

        Dim oRow As UltraGridRow = Nothing

        Dim sMensaje As String = String.Empty

        For Each oRow In Me._grdSemanal.Rows
            oFechasSeleccionadas = oRow.Tag
            nNumeroDeNotificaiones = oRow.Cells(COLSE_Notificacion).Tag

            ' The week number comes from ctrlCalendario for the week's first date and is padded to
            ' two digits by "#00": week 7 becomes "07" and week 23 stays "23". The year is taken
            ' from FechaInicial, so a week that starts in late December shows the year it starts
            ' in.
            oRow.Cells(COLSE_NroSemana).Value = Me.DrawNroImageSemanal(Format(ctrlCalendario.ObtenerNroDeSemanaParaFecha(oFechasSeleccionadas.FechaInicial), "#00"), _
                                                                       oFechasSeleccionadas.FechaInicial.Year.ToString, oRow Is Me._grdSemanal.ActiveRow)

            oRow.Cells(COLSE_NroSemana).ToolTipText = CalendarioInfo.ObtenerFechaCorto(oFechasSeleccionadas.FechaInicial) & _
                                                        " - " & CalendarioInfo.ObtenerFechaCorto(oFechasSeleccionadas.FechaUltimo)

            ' Same rule as the monthly grid: a week counts as covered when its last date is on or
            ' after the initial balance date, even if it starts earlier.
            If (oFechasSeleccionadas.FechaUltimo >= AlroVio.SistemaPreferencias.EmpresaSeleccionada.FechaSaldoInicial) Then

                oRow.Cells(COLSE_Banco).ToolTipText = SoporteDeIdiomas.TomarTexto(15025)
                oRow.Cells(COLSE_Caja).ToolTipText = SoporteDeIdiomas.TomarTexto(15025)
                oRow.Cells(COLSE_Remanente).ToolTipText = SoporteDeIdiomas.TomarTexto(15025)

                ' Notification tooltip rules match the monthly grid: 0 gives 15005, above 1 gives
                ' 37403, exactly 1 gives 37404, and a negative count leaves it unchanged.
                Select Case nNumeroDeNotificaiones
                    Case 0
                        oRow.Cells(COLSE_Notificacion).ToolTipText = SoporteDeIdiomas.TomarTexto(15005)
                    Case Is > 0
                        If (nNumeroDeNotificaiones > 1) Then
                            oRow.Cells(COLSE_Notificacion).ToolTipText = SoporteDeIdiomas.TomarTextoConArgs(37403, nNumeroDeNotificaiones.ToString)
                        Else
                            oRow.Cells(COLSE_Notificacion).ToolTipText = SoporteDeIdiomas.TomarTextoConArgs(37404, nNumeroDeNotificaiones.ToString)
                        End If
                End Select

            Else
                ' Weeks before the initial balance date share the monthly grid's text 37425 on all
                ' seven value cells.
                sMensaje = SoporteDeIdiomas.TomarTexto(37425)
                oRow.Cells(COLSE_CobrosSemanales).ToolTipText = sMensaje
                oRow.Cells(COLSE_PagoSemanales).ToolTipText = sMensaje
                oRow.Cells(COLSE_TotalSemanal).ToolTipText = sMensaje

                oRow.Cells(COLSE_Banco).ToolTipText = sMensaje
                oRow.Cells(COLSE_Caja).ToolTipText = sMensaje
                oRow.Cells(COLSE_Remanente).ToolTipText = sMensaje

                oRow.Cells(COLSE_Notificacion).ToolTipText = sMensaje
            End If
        Next
    End Sub

    ''' <summary>
    ''' Daily grid. The row Tag must be a TesoreriaDia whose Fecha is the row's single date. Its
    ''' image pairs the long weekday name with the short date, where the other grids use a year.
    ''' </summary>
    Private Sub LlevarTextoGridDias()
        Dim oFecha As TesoreriaDia = Nothing
        Dim nNumeroDeNotificaiones As Integer = -1

        Dim oRow As UltraGridRow = Nothing

        Dim sMensaje As String = String.Empty

        For Each oRow In Me._grdDia.Rows
            oFecha = oRow.Tag
            nNumeroDeNotificaiones = oRow.Cells(COLDI_Notificacion).Tag

            oRow.Cells(COLDI_NombreDia).Value = Me.DrawNroImageSemanal(CalendarioInfo.ObtenerDiaDeLaSemanaLargo(oFecha.Fecha.DayOfWeek), _
                                                                        CalendarioInfo.ObtenerFechaCorto(oFecha.Fecha), oRow Is Me._grdDia.ActiveRow)

            ' The tooltip repeats the weekday name in front of the long form of the date.
            oRow.Cells(COLDI_NombreDia).ToolTipText = CalendarioInfo.ObtenerDiaDeLaSemanaLargo(oFecha.Fecha.DayOfWeek) & " - " & CalendarioInfo.ObtenerFechaLargo(oFecha.Fecha)

            ' A day is covered when it falls on or after the initial balance date, so the balance
            ' date itself takes this branch. This matches the strict less-than test used later for
            ' the daily total row.
            If (oFecha.Fecha >= AlroVio.SistemaPreferencias.EmpresaSeleccionada.FechaSaldoInicial) Then

                oRow.Cells(COLDI_Banco).ToolTipText = SoporteDeIdiomas.TomarTexto(15025)
                oRow.Cells(COLDI_Caja).ToolTipText = SoporteDeIdiomas.TomarTexto(15025)
                oRow.Cells(COLDI_Remanente).ToolTipText = SoporteDeIdiomas.TomarTexto(15025)

                ' Same notification rules as the other grids, with text ids 37405 for counts above
                ' 1 and 37406 for exactly 1.
                Select Case nNumeroDeNotificaiones
                    Case 0
                        oRow.Cells(COLDI_Notificacion).ToolTipText = SoporteDeIdiomas.TomarTexto(15005)
                    Case Is > 0
                        If (nNumeroDeNotificaiones > 1) Then
                            oRow.Cells(COLDI_Notificacion).ToolTipText = SoporteDeIdiomas.TomarTextoConArgs(37405, nNumeroDeNotificaiones.ToString)
                        Else
                            oRow.Cells(COLDI_Notificacion).ToolTipText = SoporteDeIdiomas.TomarTextoConArgs(37406, nNumeroDeNotificaiones.ToString)
                        End If
                End Select

            Else
                ' Days before the balance date use text 37602, not the 37425 used for months and
                ' weeks; the daily total row uses the same 37602.
                sMensaje = SoporteDeIdiomas.TomarTexto(37602)

                oRow.Cells(COLDI_CobrosDiarios).ToolTipText = sMensaje
                oRow.Cells(COLDI_PagosDiarios).ToolTipText = sMensaje
                oRow.Cells(COLDI_TotalDiario).ToolTipText = sMensaje

                oRow.Cells(COLDI_Banco).ToolTipText = sMensaje
                oRow.Cells(COLDI_Caja).ToolTipText = sMensaje
                oRow.Cells(COLDI_Remanente).ToolTipText = sMensaje

                oRow.Cells(COLDI_Notificacion).ToolTipText = sMensaje
            End If
        Next
    End Sub

    ''' <summary>
    ''' Daily treasury grid, one row per entry. Tags on the type, status, counterpart and
    ''' notification cells choose the texts. After the loop, the single row of
    ''' _grdTesoreriaDiariaTotal gets its tooltips according to _dtActualSelecionadaDia.
    ''' </summary>
    Private Sub LlevarTextoTesoreriaDiaria()
        Dim sMensaje As String = String.Empty
        Dim oRow As UltraGridRow = Nothing

        For Each oRow In Me._grdTesoreriaDiaria.Rows
            ' The type Tag is cast to enIconIDTipo, and each of the ten listed kinds gets its own
            ' text id. Any other value, including one outside these cases, leaves the type tooltip
            ' unchanged.
            Select Case CType(oRow.Cells(COLTD_TipoApunte).Tag, AlroVio.enIconIDTipo)
                Case AlroVio.enIconIDTipo.Cobro
                    oRow.Cells(COLTD_TipoApunte).ToolTipText = SoporteDeIdiomas.TomarTexto(15021)
                Case AlroVio.enIconIDTipo.IncrementoBanco
                    oRow.Cells(COLTD_TipoApunte).ToolTipText = SoporteDeIdiomas.TomarTexto(15013)
                Case AlroVio.enIconIDTipo.IncrementoCaja
                    oRow.Cells(COLTD_TipoApunte).ToolTipText = SoporteDeIdiomas.TomarTexto(15012)
                Case AlroVio.enIconIDTipo.TransferenciaBancoABanco
                    oRow.Cells(COLTD_TipoApunte).ToolTipText = SoporteDeIdiomas.TomarTexto(15023)
                Case AlroVio.enIconIDTipo.TransferenciaBancoACaja
                    oRow.Cells(COLTD_TipoApunte).ToolTipText = SoporteDeIdiomas.TomarTexto(15011)
                Case AlroVio.enIconIDTipo.TransferenciaCajaABanco
                    oRow.Cells(COLTD_TipoApunte).ToolTipText = SoporteDeIdiomas.TomarTexto(15010)
                Case AlroVio.enIconIDTipo.TransferenciaCajaACaja
                    oRow.Cells(COLTD_TipoApunte).ToolTipText = SoporteDeIdiomas.TomarTexto(15024)
                Case AlroVio.enIconIDTipo.Pago
                    oRow.Cells(COLTD_TipoApunte).ToolTipText = SoporteDeIdiomas.TomarTexto(15020)
                Case AlroVio.enIconIDTipo.DecrementoBanco
                    oRow.Cells(COLTD_TipoApunte).ToolTipText = SoporteDeIdiomas.TomarTexto(15009)
                Case AlroVio.enIconIDTipo.DecrementoCaja
                    oRow.Cells(COLTD_TipoApunte).ToolTipText = SoporteDeIdiomas.TomarTexto(15008)
            End Select

            ' Four statuses map to texts 15014 to 15017; a status not listed here leaves the
            ' status tooltip as it was.
            Select Case CType(oRow.Cells(COLTD_Estatus).Tag, GTAccesoCapaDatosSoporte.enDBApunteEstatus)
                Case GTAccesoCapaDatosSoporte.enDBApunteEstatus.Aplicado
                    oRow.Cells(COLTD_Estatus).ToolTipText = SoporteDeIdiomas.TomarTexto(15016)
                Case GTAccesoCapaDatosSoporte.enDBApunteEstatus.Pendiente
                    oRow.Cells(COLTD_Estatus).ToolTipText = SoporteDeIdiomas.TomarTexto(15014)
                Case GTAccesoCapaDatosSoporte.enDBApunteEstatus.Rechazado
                    oRow.Cells(COLTD_Estatus).ToolTipText = SoporteDeIdiomas.TomarTexto(15015)
                Case GTAccesoCapaDatosSoporte.enDBApunteEstatus.Retrasado
                    oRow.Cells(COLTD_Estatus).ToolTipText = SoporteDeIdiomas.TomarTexto(15017)
            End Select

            ' A second pass over the same type tag writes the counterpart cell's Value, not its
            ' tooltip, as a "<< text >>" placeholder. For income and payments this happens only
            ' when that cell's Tag is -1, so an entry with a real counterpart keeps the displayed
            ' name. Increments, decrements and transfers always get the placeholder.
            Select Case CType(oRow.Cells(COLTD_TipoApunte).Tag, AlroVio.enIconIDTipo)
                Case AlroVio.enIconIDTipo.Cobro
                    If (CType(oRow.Cells(COLTD_ClienteProveedor).Tag, Integer) = -1) Then
                        oRow.Cells(COLTD_ClienteProveedor).Value = "<< " & SoporteDeIdiomas.TomarTexto(10044) & " >>"
                    End If
                Case AlroVio.enIconIDTipo.IncrementoBanco, AlroVio.enIconIDTipo.IncrementoCaja
                    oRow.Cells(COLTD_ClienteProveedor).Value = "<< " & SoporteDeIdiomas.TomarTexto(10046) & " >>"
                ' This range form matches every enum value whose number lies between
                ' TransferenciaBancoABanco and TransferenciaCajaACaja, so it depends on the enum's
                ' numeric order. Reordering members, or adding one inside that range, changes
                ' which rows get text 10048.
                Case AlroVio.enIconIDTipo.TransferenciaBancoABanco To AlroVio.enIconIDTipo.TransferenciaCajaACaja
                    oRow.Cells(COLTD_ClienteProveedor).Value = "<< " & SoporteDeIdiomas.TomarTexto(10048) & " >>"
                Case AlroVio.enIconIDTipo.Pago
                    If (CType(oRow.Cells(COLTD_ClienteProveedor).Tag, Integer) = -1) Then
                        oRow.Cells(COLTD_ClienteProveedor).Value = "<< " & SoporteDeIdiomas.TomarTexto(10045) & " >>"
                    End If
                Case AlroVio.enIconIDTipo.DecrementoBanco, AlroVio.enIconIDTipo.DecrementoCaja
                    oRow.Cells(COLTD_ClienteProveedor).Value = "<< " & SoporteDeIdiomas.TomarTexto(10047) & " >>"
            End Select

            ' The notification tag chooses between only two texts here: 15005 for zero and 37422
            ' for any positive count, with no count inserted as in the period grids. Negative
            ' values leave the tooltip unchanged.
            Select Case CType(oRow.Cells(COLTD_Notificacion).Tag, Integer)
                Case 0
                    oRow.Cells(COLTD_Notificacion).ToolTipText = SoporteDeIdiomas.TomarTexto(15005)
                Case Is > 0
                    oRow.Cells(COLTD_Notificacion).ToolTipText = SoporteDeIdiomas.TomarTexto(37422)
            End Select
        Next

        ' The total row is read as Rows(0) without a check, so _grdTesoreriaDiariaTotal must
        ' already hold that row or the indexer throws. For a day before the balance date, all six
        ' total cells get text 37602.
        If (_dtActualSelecionadaDia < AlroVio.SistemaPreferencias.EmpresaSeleccionada.FechaSaldoInicial) Then
            sMensaje = SoporteDeIdiomas.TomarTexto(37602)

            oRow = _grdTesoreriaDiariaTotal.Rows(0)
            oRow.Cells(COLTDT_CobrosDiarios).ToolTipText = sMensaje
            oRow.Cells(COLTDT_PagosDiarios).ToolTipText = sMensaje
            oRow.Cells(COLTDT_TotalDiario).ToolTipText = sMensaje

            oRow.Cells(COLTDT_Banco).ToolTipText = sMensaje
            oRow.Cells(COLTDT_Caja).ToolTipText = sMensaje
            oRow.Cells(COLTDT_Remanente).ToolTipText = sMensaje
        Else
            ' Income, payment and total tooltips are cleared to an empty string instead of just
            ' left alone. The same row is reused from day to day, so without this it would keep
            ' the 37602 message set while an earlier, uncovered day was shown. The balance cells
            ' get 15025, as in the daily grid.
            oRow = _grdTesoreriaDiariaTotal.Rows(0)
            oRow.Cells(COLTDT_CobrosDiarios).ToolTipText = String.Empty
            oRow.Cells(COLTDT_PagosDiarios).ToolTipText = String.Empty
            oRow.Cells(COLTDT_TotalDiario).ToolTipText = String.Empty

            oRow.Cells(COLTDT_Banco).ToolTipText = SoporteDeIdiomas.TomarTexto(15025)
            oRow.Cells(COLTDT_Caja).ToolTipText = SoporteDeIdiomas.TomarTexto(15025)
            oRow.Cells(COLTDT_Remanente).ToolTipText = SoporteDeIdiomas.TomarTexto(15025)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Copies the ColorYFuenteSchemaAntes border, gradient mode and fill pairs onto the four
    ''' btnNotebookView buttons and the two btnGridDia buttons. Each button's focused rectangle
    ''' takes the first color of the focused gradient pair, and the second color of that pair is not
    ''' used.
    ''' </summary>
    Private Sub LlevarColores()
        Me.btnNotebookViewTesoreriaDiaria.BorderColor = ColorYFuenteSchemaAntes.ColorBordeBasico
        Me.btnNotebookViewTesoreriaDiaria.FillGradientMode = ColorYFuenteSchemaAntes.TipoDeDegradadoFondoPanel
        Me.btnNotebookViewTesoreriaDiaria.FillColor1 = ColorYFuenteSchemaAntes.ColorFondoPanelDegradado1
        Me.btnNotebookViewTesoreriaDiaria.FillColor2 = ColorYFuenteSchemaAntes.ColorFondoPanelDegradado2
        Me.btnNotebookViewTesoreriaDiaria.FillColorHoover1 = ColorYFuenteSchemaAntes.ColorFondoPanelHooverDegradado1
        Me.btnNotebookViewTesoreriaDiaria.FillColorHoover2 = ColorYFuenteSchemaAntes.ColorFondoPanelHooverDegradado2
        Me.btnNotebookViewTesoreriaDiaria.FillColorMouseDown1 = ColorYFuenteSchemaAntes.ColorFondoPanelMouseDownDegradado1
        Me.btnNotebookViewTesoreriaDiaria.FillColorMouseDown2 = ColorYFuenteSchemaAntes.ColorFondoPanelMouseDownDegradado2
        Me.btnNotebookViewTesoreriaDiaria.FillColorSelected1 = ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado1
        Me.btnNotebookViewTesoreriaDiaria.FillColorSelected2 = ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado2
        Me.btnNotebookViewTesoreriaDiaria.FocusedRectangleColor = ColorYFuenteSchemaAntes.ColorFondoPanelFocusedDegradado1

        Me.btnNotebookViewDiario.BorderColor = ColorYFuenteSchemaAntes.ColorBordeBasico
        Me.btnNotebookViewDiario.FillGradientMode = ColorYFuenteSchemaAntes.TipoDeDegradadoFondoPanel
        Me.btnNotebookViewDiario.FillColor1 = ColorYFuenteSchemaAntes.ColorFondoPanelDegradado1
        Me.btnNotebookViewDiario.FillColor2 = ColorYFuenteSchemaAntes.ColorFondoPanelDegradado2
        Me.btnNotebookViewDiario.FillColorHoover1 = ColorYFuenteSchemaAntes.ColorFondoPanelHooverDegradado1
        Me.btnNotebookViewDiario.FillColorHoover2 = ColorYFuenteSchemaAntes.ColorFondoPanelHooverDegradado2
        Me.btnNotebookViewDiario.FillColorMouseDown1 = ColorYFuenteSchemaAntes.ColorFondoPanelMouseDownDegradado1
        Me.btnNotebookViewDiario.FillColorMouseDown2 = ColorYFuenteSchemaAntes.ColorFondoPanelMouseDownDegradado2
        Me.btnNotebookViewDiario.FillColorSelected1 = ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado1
        Me.btnNotebookViewDiario.FillColorSelected2 = ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado2
        Me.btnNotebookViewDiario.FocusedRectangleColor = ColorYFuenteSchemaAntes.ColorFondoPanelFocusedDegradado1

        Me.btnNotebookViewSemanal.BorderColor = ColorYFuenteSchemaAntes.ColorBordeBasico
        Me.btnNotebookViewSemanal.FillGradientMode = ColorYFuenteSchemaAntes.TipoDeDegradadoFondoPanel
        Me.btnNotebookViewSemanal.FillColor1 = ColorYFuenteSchemaAntes.ColorFondoPanelDegradado1
        Me.btnNotebookViewSemanal.FillColor2 = ColorYFuenteSchemaAntes.ColorFondoPanelDegradado2
        Me.btnNotebookViewSemanal.FillColorHoover1 = ColorYFuenteSchemaAntes.ColorFondoPanelHooverDegradado1
        Me.btnNotebookViewSemanal.FillColorHoover2 = ColorYFuenteSchemaAntes.ColorFondoPanelHooverDegradado2
        Me.btnNotebookViewSemanal.FillColorMouseDown1 = ColorYFuenteSchemaAntes.ColorFondoPanelMouseDownDegradado1
        Me.btnNotebookViewSemanal.FillColorMouseDown2 = ColorYFuenteSchemaAntes.ColorFondoPanelMouseDownDegradado2
        Me.btnNotebookViewSemanal.FillColorSelected1 = ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado1
        Me.btnNotebookViewSemanal.FillColorSelected2 = ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado2
        Me.btnNotebookViewSemanal.FocusedRectangleColor = ColorYFuenteSchemaAntes.ColorFondoPanelFocusedDegradado1

        Me.btnNotebookViewMensual.BorderColor = ColorYFuenteSchemaAntes.ColorBordeBasico
        Me.btnNotebookViewMensual.FillGradientMode = ColorYFuenteSchemaAntes.TipoDeDegradadoFondoPanel
        Me.btnNotebookViewMensual.FillColor1 = ColorYFuenteSchemaAntes.ColorFondoPanelDegradado1
        Me.btnNotebookViewMensual.FillColor2 = ColorYFuenteSchemaAntes.ColorFondoPanelDegradado2
        Me.btnNotebookViewMensual.FillColorHoover1 = ColorYFuenteSchemaAntes.ColorFondoPanelHooverDegradado1
        Me.btnNotebookViewMensual.FillColorHoover2 = ColorYFuenteSchemaAntes.ColorFondoPanelHooverDegradado2
        Me.btnNotebookViewMensual.FillColorMouseDown1 = ColorYFuenteSchemaAntes.ColorFondoPanelMouseDownDegradado1
        Me.btnNotebookViewMensual.FillColorMouseDown2 = ColorYFuenteSchemaAntes.ColorFondoPanelMouseDownDegradado2
        Me.btnNotebookViewMensual.FillColorSelected1 = ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado1
        Me.btnNotebookViewMensual.FillColorSelected2 = ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado2
        Me.btnNotebookViewMensual.FocusedRectangleColor = ColorYFuenteSchemaAntes.ColorFondoPanelFocusedDegradado1

        ' The two day-step buttons differ from the four above: their mouse-down pair reuses the
        ' Selected gradient colors instead of the MouseDown ones, so pressing them fills with the
        ' same colors as their selected state.
        Me.btnGridDiaPrevio.BorderColor = ColorYFuenteSchemaAntes.ColorBordeBasico
        Me.btnGridDiaPrevio.FillGradientMode = ColorYFuenteSchemaAntes.TipoDeDegradadoFondoPanel
        Me.btnGridDiaPrevio.FillColor1 = ColorYFuenteSchemaAntes.ColorFondoPanelDegradado1
        Me.btnGridDiaPrevio.FillColor2 = ColorYFuenteSchemaAntes.ColorFondoPanelDegradado2
        Me.btnGridDiaPrevio.FillColorHoover1 = ColorYFuenteSchemaAntes.ColorFondoPanelHooverDegradado1
        Me.btnGridDiaPrevio.FillColorHoover2 = ColorYFuenteSchemaAntes.ColorFondoPanelHooverDegradado2
        Me.btnGridDiaPrevio.FillColorMouseDown1 = ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado1
        Me.btnGridDiaPrevio.FillColorMouseDown2 = ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado2
        Me.btnGridDiaPrevio.FillColorSelected1 = ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado1
        Me.btnGridDiaPrevio.FillColorSelected2 = ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado2
        Me.btnGridDiaPrevio.FocusedRectangleColor = ColorYFuenteSchemaAntes.ColorFondoPanelFocusedDegradado1

        Me.btnGridDiaSiguiente.BorderColor = ColorYFuenteSchemaAntes.ColorBordeBasico
        Me.btnGridDiaSiguiente.FillGradientMode = ColorYFuenteSchemaAntes.TipoDeDegradadoFondoPanel
        Me.btnGridDiaSiguiente.FillColor1 = ColorYFuenteSchemaAntes.ColorFondoPanelDegradado1
        Me.btnGridDiaSiguiente.FillColor2 = ColorYFuenteSchemaAntes.ColorFondoPanelDegradado2
        Me.btnGridDiaSiguiente.FillColorHoover1 = ColorYFuenteSchemaAntes.ColorFondoPanelHooverDegradado1
        Me.btnGridDiaSiguiente.FillColorHoover2 = ColorYFuenteSchemaAntes.ColorFondoPanelHooverDegradado2
        Me.btnGridDiaSiguiente.FillColorMouseDown1 = ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado1
        Me.btnGridDiaSiguiente.FillColorMouseDown2 = ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado2
        Me.btnGridDiaSiguiente.FillColorSelected1 = ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado1
        Me.btnGridDiaSiguiente.FillColorSelected2 = ColorYFuenteSchemaAntes.ColorFondoPanelSelectedDegradado2
        Me.btnGridDiaSiguiente.FocusedRectangleColor = ColorYFuenteSchemaAntes.ColorFondoPanelFocusedDegradado1

        ' Repaints the control at once, so the new colors show without waiting for the next paint.
        Me.Refresh()
    End Sub

End Class
