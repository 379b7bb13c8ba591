' Reacts to child screens closing, keeps the notebook layout in step with the control's size, and
' routes grid events to per-view handlers. The FormClosed routines read the closed screen from
' _frmActualPantalla and apply its outcome to the current period and the data layer. They then
' reload the grids and broadcast refresh messages through _CDSEnviar. HandleControlPositions
' derives every child position and size from Me.Width, Me.Height and the background's navigation
' width, and runs again on resize and when the top bar is minimized. The grid handlers dispatch on
' _actualVista, and each grid's Tag remembers the row last drawn with focus so that row can be
' redrawn without it.
Option Explicit On
Option Strict On
Imports System.Drawing
Imports System.Windows.Forms
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinSchedule
Imports Infragistics.Win.UltraWinToolbars
Imports GTAyudaDeIconos
Imports Infragistics.Win.UltraWinDataSource
Imports Infragistics.Shared
Imports AlroVio
Imports GTAccesoCapaDatosSoporte
Imports CysaTo
Imports CysaTo.EntityClasses
Imports ElviLin
Imports DorraVik
Imports RalvoNia
Imports QuameDor
Imports MitaVo
Imports TelsaTra

Partial Public Class ctrlPlugInMiTesoreriaEscritorio
    Inherits ctrlPlugInBase

#Region "FormClosed Segun Pantalla"
    ''' <summary>
    ''' Applies a deletion once the confirmation screen closes with OK or UperPantalla; any other
    ''' result does nothing. An entry with an Idimportacion is not removed: its status is set to
    ''' Eliminado and the entity is saved with EditarApunte. An entry without one is removed from
    ''' the period and the data layer. Afterwards the balance, period text, grids and listeners are
    ''' refreshed and change logs are written according to the company's log settings.
    ''' </summary>
    Private Sub FormClosedEliminarApunte()
        Dim apunteActualizar As ApunteEntity = Nothing
        Dim bTieneNotificacion As Boolean = False
        Dim strMensajeError As String = String.Empty
        Dim resultadoConfirmacion As enResultadoDePantalla = Nothing
        Dim strRazon As String = String.Empty
        Dim bLog As Boolean = False
        Dim idApunte As Integer = -1
        ' Holds the status to put back if saving the soft-deleted entry fails.
        Dim apunteEstatusAnterior As enDBApunteEstatus = enDBApunteEstatus.Activo
        Dim empresaActual As EmpresaSeleccionada = Nothing
        Dim dtFechaApunte As DateTime = Nothing

        empresaActual = SistemaPreferencias.EmpresaSeleccionada

        ' The closed screen is read through IPantallaStandard, and its Tag must hold the
        ' ApunteEntity being deleted.
        If DirectCast(Me._frmActualPantalla, IPantallaStandard).ResultadoDePantalla = enResultadoDePantalla.UperPantalla Or DirectCast(Me._frmActualPantalla, IPantallaStandard).ResultadoDePantalla = enResultadoDePantalla.OK Then
            apunteActualizar = DirectCast(Me._frmActualPantalla.Tag, ApunteEntity)
            idApunte = apunteActualizar.Idapunte
            ' Checked before anything changes, so the notification refresh near the end is sent
            ' only for entries that had one.
            bTieneNotificacion = PeriodoInfo.ApunteTieneNotificacion(apunteActualizar)

            Try
                ' The date is captured before either path changes or removes the entity, because
                ' the balance recalculation below starts from it.
                dtFechaApunte = apunteActualizar.FechaApunte
                ' Entries with a non-null Idimportacion take the status-change path; all others
                ' are deleted outright in the Else branch.
                If Not apunteActualizar.TestCurrentFieldValueForNull(ApunteFieldIndex.Idimportacion) Then
                    If empresaActual.ParametroLogsDeApuntes Then
                        ' Only the 37608 box carries a reason; the 37601 question has none.
                        If TypeOf Me._frmActualPantalla Is frmConfirmacionYRazon Then strRazon = DirectCast(Me._frmActualPantalla, frmConfirmacionYRazon).Razon
                        ' Each text id becomes a token by replacing the n in ##**n**##; for
                        ' example, 37623 gives ##**37623**##, followed here by the reason in
                        ' brackets.
                        strRazon = "##**n**##".Replace("n", (37623).ToString()) & " [" & strRazon & "]. "
                        ' The transition is logged as old status token -> new status token, and it
                        ' is built before the status is changed below, so the old token comes from
                        ' the entity's current ApunteEstatus.
                        strRazon &= "##**n**##".Replace("n", (12025).ToString()) & " [" & "##**n**##".Replace("n", apunteActualizar.ApunteEstatus.IdidiomaApunteEstatus.ToString()) & "]->[" & "##**n**##".Replace("n", (1002).ToString()) & "]"
                        SoporteChangeLog.AgregarChangeLog(empresaActual.Empresa.Idempresa, SistemaPreferencias.UsuarioConectado.Usuario.Idusuario, idApunte, enDBChangeLogArea.Apunte, enDBChangeLogAccionTipo.Modificar, strRazon, Nothing)
                        ' Marks that a log was written, so ChangeLogActualizar is broadcast at the
                        ' end.
                        bLog = True
                    End If

                    ' The previous status is kept so both the entity and the period's copy can be
                    ' restored if the save fails.
                    apunteEstatusAnterior = CType(apunteActualizar.IdapunteEstatus, enDBApunteEstatus)
                    apunteActualizar.IdapunteEstatus = enDBApunteEstatus.Eliminado
                    ' The period's in-memory copy is updated before the data layer save, which is
                    ' why the Catch below has to undo it.
                    SistemaPreferencias.ActualPeriodo.EditarExisteApunte(apunteActualizar, apunteActualizar.FechaApunte)
                    Try
                        SoporteApunte.EditarApunte(apunteActualizar, Nothing)
                    Catch
                        apunteActualizar.IdapunteEstatus = apunteEstatusAnterior
                        SistemaPreferencias.ActualPeriodo.EditarExisteApunte(apunteActualizar, apunteActualizar.FechaApunte)
                        ' Rethrown so the outer Catch reports the error and the refresh and
                        ' logging steps are skipped.
                        Throw
                    End Try
                Else
                    ' The reason given in the 37608 box is not asked again. Otherwise a confirmation
                    ' with reason is asked only when logging is on and logs of deleted items are
                    ' kept. Cancelling returns before anything is deleted or logged.
                    If TypeOf Me._frmActualPantalla Is frmConfirmacionYRazon Then
                        strRazon = "##**n**##".Replace("n", (37621).ToString()) & " [" & DirectCast(Me._frmActualPantalla, frmConfirmacionYRazon).Razon & "]."
                    ElseIf empresaActual.ParametroLogsMantenerLogParaItemEliminados And empresaActual.ParametroLogsDeApuntes Then
                        resultadoConfirmacion = AyudaPantalla.MostrarConfirmacionYRazonModal(Me, SoporteDeIdiomas.TomarTexto(36202), SoporteDeIdiomas.TomarTexto(37605), frmConfirmacionYRazon.enConfirmacionYRazonTipo.Eliminar, strRazon)
                        If resultadoConfirmacion = enResultadoDePantalla.OK Then
                            strRazon = "##**n**##".Replace("n", (37621).ToString()) & " [" & strRazon & "]."
                        Else
                            Exit Sub
                        End If
                    End If

                    ' The entry leaves the period first and then the data layer. The boolean
                    ' passed is True only when the company does not keep logs for deleted items.
                    SistemaPreferencias.ActualPeriodo.EliminarExisteApunte(apunteActualizar)
                    SoporteApunte.EliminarApunte(apunteActualizar, Not empresaActual.ParametroLogsMantenerLogParaItemEliminados, Nothing)
                End If
                ' Both paths recalculate the balance and remainder from the entry's date.
                SistemaPreferencias.ActualPeriodo.LlevarEmpresaSaldoYRemanente(dtFechaApunte)

                ' The period text is recomputed from the period's first day and the company's
                ' initial period date so it reflects the new state.
                Me._fondoDeControl.LlevarTexto(TEXTO_Periodo, PeriodoInfo.ObtenerPeriodoPresentacionIncluirEsBorrado(SistemaPreferencias.ActualPeriodo.FechaPeriodoInicialDia, empresaActual.Empresa.Idempresa, empresaActual.Empresa.FechaPeriodoInicialEmpresa))

                ' Grids are reloaded only after the period and balance have been updated.
                ActualizarDataDelGrids(True, -1)

                ' Sent for both paths; the notification refresh follows only when the entry had a
                ' notification.
                _CDSEnviar(enCDS.ApuntesActualizar, Nothing, False)

                If bTieneNotificacion Then
                    _CDSEnviar(enCDS.NotificacionesActualizar, Nothing, True)
                End If

                ' With apunte logging on, a deletion log is written when logs for deleted items
                ' are kept; otherwise every log of this entry is removed. When no reason text was
                ' built, the log carries the entry's trimmed concept instead.
                If empresaActual.ParametroLogsDeApuntes Then
                    If empresaActual.ParametroLogsMantenerLogParaItemEliminados Then
                        If strRazon.Length = 0 Then
                            SoporteChangeLog.AgregarChangeLog(empresaActual.Empresa.Idempresa, SistemaPreferencias.UsuarioConectado.Usuario.Idusuario, idApunte, enDBChangeLogArea.Apunte, enDBChangeLogAccionTipo.Eliminar, "##**n**##".Replace("n", (36000).ToString()) & " [" & apunteActualizar.ConceptoApunte.Trim() & "].", Nothing)
                        Else
                            SoporteChangeLog.AgregarChangeLog(empresaActual.Empresa.Idempresa, SistemaPreferencias.UsuarioConectado.Usuario.Idusuario, idApunte, enDBChangeLogArea.Apunte, enDBChangeLogAccionTipo.Eliminar, "##**n**##".Replace("n", (36000).ToString()) & ". " & strRazon, Nothing)
                        End If
                    Else
                        ' Without keeping logs for deleted items, the entry's existing logs are
                        ' removed instead of adding one.
                        SoporteChangeLog.EliminarChangeLogsParaItem(enDBChangeLogArea.Apunte, idApunte, Nothing)
                    End If
                    bLog = True
                End If

                ' One ChangeLogActualizar broadcast covers both the status-change log and the
                ' deletion log.
                If bLog Then
                    _CDSEnviar(enCDS.ChangeLogActualizar, enDBChangeLogArea.Apunte, True)
                End If

            Catch ex As Exception
                ' Only the innermost exception message is shown. This catch does not undo steps
                ' that already ran.
                strMensajeError = Environment.NewLine & Environment.NewLine & DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
                ' The message text is filled with the innermost error message, preceded by two
                ' blank lines.
                AyudaPantalla.MostrarMensajeModal(Me, SoporteDeIdiomas.TomarTexto(36202), SoporteDeIdiomas.TomarTextoConArgs(37600, New String() {strMensajeError}), frmMsgBox.enMsgBoxTipo.Critico, frmMsgBox.enMsgBoxBotones.Aceptar, "", "", "")
            End Try
        End If

    End Sub

    ''' <summary>
    ''' On OK, sends the chosen entry, when there is one, with ApunteSeleccionar and stores the
    ''' screen's search criteria in _dicCriterioBusqueda. Any other result leaves the stored
    ''' criteria unchanged.
    ''' </summary>
    Private Sub FormClosedBuscarApunte()
        Dim fActualForm As frmApunteBuscar = Nothing

        fActualForm = DirectCast(Me._frmActualPantalla, frmApunteBuscar)

        If fActualForm.ResultadoDePantalla = enResultadoDePantalla.OK Then
            If fActualForm.ApunteSeleccionado IsNot Nothing Then
                _CDSEnviar(enCDS.ApunteSeleccionar, fActualForm.ApunteSeleccionado, True)
            End If

            If fActualForm.ResultadoDePantalla = enResultadoDePantalla.OK Then
                _dicCriterioBusqueda = fActualForm.CriterioBusqueda
            Else
                _dicCriterioBusqueda = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' On OK from the import screen, broadcasts refreshes and reloads the grids; any other result
    ''' changes nothing.
    ''' </summary>
    Private Sub FormClosedImportarApunte()
        Dim fActualForm As frmImportarGenerel = Nothing

        fActualForm = DirectCast(Me._frmActualPantalla, frmImportarGenerel)

        If fActualForm.ResultadoDePantalla = enResultadoDePantalla.OK Then
            ' An import can add accounts, categories, clients and suppliers as well as entries,
            ' so all of them are refreshed before the grids reload.
            _CDSEnviar(enCDS.CuentasActualizar, Nothing, False)
            _CDSEnviar(enCDS.CategoriasActualizar, Nothing, False)
            _CDSEnviar(enCDS.ApuntesActualizar, Nothing, False)
            _CDSEnviar(enCDS.ModClientes, -1, False)
            _CDSEnviar(enCDS.ModProveedores, -1, False)

            ActualizarDataDelGrids(True, -1)

        End If

    End Sub

#End Region
#Region "Resize"
    ''' <summary>
    ''' Resize events are ignored until EsInicializar is true.
    ''' </summary>
    Private Sub _Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.EsInicializar Then
            HandleControlPositions()
        End If
    End Sub
    ''' <summary>
    ''' Runs when the top bar is minimized or restored. The navigation area is shown only while the
    ''' bar is expanded, and the monthly button shows its right border only while the bar is
    ''' minimized. Invalidate repaints the background before the layout is redone.
    ''' </summary>
    Private Sub _ctrlTopBarIsMinimizedChanged(ByVal bIsMinimized As Boolean)

        Me._fondoDeControl.NavegacionAreaMostrado = Not bIsMinimized

        Me.btnNotebookViewMensual.ShowRightBorder = bIsMinimized

        Me.Invalidate()

        HandleControlPositions()

        ' Manejo del tooltip
        If Me.ctrlTopBar.IsMinimized Then
            ' The tooltip text differs between the minimized and the expanded top bar.
            Me.ttMain.SetToolTip(ctrlTopBar, SoporteDeIdiomas.TomarTexto(37001))
        Else
            Me.ttMain.SetToolTip(ctrlTopBar, SoporteDeIdiomas.TomarTexto(37002))
        End If

    End Sub

    ''' <summary>
    ''' Lays out every child from the right edge leftward. intLocalBorde is the navigation width
    ''' while that area is shown; otherwise it is 47, with a 50-wide top bar.
    ''' </summary>
    Private Sub HandleControlPositions()
        Dim intLocalBorde As Integer = Nothing
        Dim iControlWidth As Integer = Nothing
        Dim iControlHeigth As Integer = Nothing

        Dim iControlHeigthRemanente As Integer = Nothing
        Dim intFilaEncimaGridTesoreria As Integer = Nothing
        Dim rectSouporteControl As RectangleF = Nothing

        intLocalBorde = 0
        iControlHeigth = 0
        iControlWidth = 0
        iControlHeigthRemanente = 0
        intFilaEncimaGridTesoreria = -1

        ' Seteo el tamano de los controles basado en el tamano de la pantalla. Con este seteo se evita la practica de la [locacion absoluta]  
        If Me._fondoDeControl.NavegacionAreaMostrado Then
            Me.ctrlTopBar.Width = (System.Convert.ToInt32(Me._fondoDeControl.NotebookNavegacionWidth + 1) - 1)
            intLocalBorde = Convert.ToInt32(Me._fondoDeControl.NotebookNavegacionWidth)
        Else
            Me.ctrlTopBar.Width = 50
            intLocalBorde = 47
        End If

        ' The top bar is pinned to the right edge, at the top.
        Me.ctrlTopBar.Left = Me.Width - Me.ctrlTopBar.Width
        Me.ctrlTopBar.Top = 0

        Me.btnNotebookViewTesoreriaDiaria.Top = -1
        ' The four view buttons step leftward from the border, each overlapping its neighbour by
        ' one pixel. For example, with Width 1000, border 47 and all buttons 80 wide: Mensual 870,
        ' Semanal 791, Diario 712, TesoreriaDiaria 633.
        Me.btnNotebookViewTesoreriaDiaria.Left = Convert.ToInt32(Me.Width - (intLocalBorde + Me.btnNotebookViewMensual.Width + Me.btnNotebookViewSemanal.Width + Me.btnNotebookViewSemanal.Width + Me.btnNotebookViewSemanal.Width))

        Me.btnNotebookViewDiario.Top = -1
        Me.btnNotebookViewDiario.Left = Convert.ToInt32(Me.Width - (intLocalBorde + Me.btnNotebookViewMensual.Width + Me.btnNotebookViewSemanal.Width + Me.btnNotebookViewSemanal.Width + 1))

        Me.btnNotebookViewSemanal.Top = -1
        Me.btnNotebookViewSemanal.Left = Convert.ToInt32(Me.Width - (intLocalBorde + Me.btnNotebookViewMensual.Width + Me.btnNotebookViewSemanal.Width + 2))

        Me.btnNotebookViewMensual.Top = -1
        Me.btnNotebookViewMensual.Left = Convert.ToInt32(Me.Width - (intLocalBorde + Me.btnNotebookViewMensual.Width + 3))

        ' The grid height is the control height minus the grid's top, the notebook's lower margin
        ' and a fixed 70. The next steps trim it so the header plus whole rows fit exactly. For
        ' example, with 500 available, row height 20 and header 25, the remainder is (500+20-25)
        ' Mod 20 = 15, which leaves 485 = 25 + 23 rows of 20.
        iControlHeigth = Me.Height - (70 + Me._grdMensual.Top + Convert.ToInt32(Me._fondoDeControl.NotebookLowerMargin))

        ' calculando el remanente de la altura
        iControlHeigthRemanente = (iControlHeigth + SchemaFuente.GridAlturaCampo - SchemaFuente.GridAlturaCabecera) Mod SchemaFuente.GridAlturaCampo

        ' Reduciendo el resto del tamano de la pantalla, asi el remanente no se vera dibujado
        iControlHeigth = iControlHeigth - iControlHeigthRemanente

        ' All four view grids receive this same width and the trimmed height.
        iControlWidth = Me.Width - (System.Convert.ToInt32(Me._fondoDeControl.NotebookNavegacionWidth + 127))

        Me._grdMensual.Width = iControlWidth
        Me._grdMensual.Height = iControlHeigth

        Me._grdSemanal.Width = iControlWidth
        Me._grdSemanal.Height = iControlHeigth

        Me._grdDia.Width = iControlWidth
        Me._grdDia.Height = iControlHeigth

        Me._grdTesoreriaDiaria.Width = iControlWidth
        Me._grdTesoreriaDiaria.Height = iControlHeigth

        '_grdTesoreriaDiariaTotal
        Me._grdTesoreriaDiariaTotal.Width = Me.Width - (System.Convert.ToInt32(Me._fondoDeControl.NotebookNavegacionWidth + 109))
        ' The totals grid is placed from the bottom edge using the lower margin and is exactly one
        ' header plus one row tall.
        Me._grdTesoreriaDiariaTotal.Top = Me.Height - (System.Convert.ToInt32(Me._fondoDeControl.NotebookLowerMargin - 28))
        Me._grdTesoreriaDiariaTotal.Height = SchemaFuente.GridAlturaCabecera + SchemaFuente.GridAlturaCampo

        ' This is the x of the middle of the grid area to the right of the red-line margin, and
        ' the day buttons straddle it. For example, with Left 10, margin 30 and width 500: 10 + 30
        ' + 235 = 275.
        intFilaEncimaGridTesoreria = Me._grdTesoreriaDiaria.Left + Me._fondoDeControl.NotebookRedLineMargin + Convert.ToInt32((iControlWidth - Me._fondoDeControl.NotebookRedLineMargin) / 2)

        ' Seteando el texto para los datos para los grids
        rectSouporteControl = New RectangleF(Me._grdDia.Left + Me._fondoDeControl.NotebookRedLineMargin, _
                                55, _
                                iControlWidth - Me._fondoDeControl.NotebookRedLineMargin, _
                                Me._grdDia.Top - 55)

        ' The title text goes in the band from y 55 down to the day grid's top, right of the red
        ' line.
        Me._fondoDeControl.LlevarTexto(TEXTO_GridTitulo, rectSouporteControl)

        ' The day buttons sit below the grids and are visible only in the TesoreriaDiaria view.
        Me.btnGridDiaPrevio.Top = 128 + iControlHeigth

        ' The previous button ends 0.35 button widths left of the midpoint, and the next one
        ' starts 0.35 widths right of it. With a width of 20, that gives Left at mid-27 and at
        ' mid+7, which leaves a 14-pixel gap.
        Me.btnGridDiaPrevio.Left = Convert.ToInt32(intFilaEncimaGridTesoreria - (Me.btnGridDiaPrevio.Width * 1.35))
        Me.btnGridDiaPrevio.Visible = Me._actualVista = enCurrentNotebookView.TesoreriaDiaria

        Me.btnGridDiaSiguiente.Top = 128 + iControlHeigth
        Me.btnGridDiaSiguiente.Left = Convert.ToInt32(intFilaEncimaGridTesoreria + (Me.btnGridDiaPrevio.Width * 0.35))
        Me.btnGridDiaSiguiente.Visible = Me._actualVista = enCurrentNotebookView.TesoreriaDiaria

        ' Dibujo el calendario
        Me.ctrlCalendario.Visible = Me._fondoDeControl.NavegacionAreaMostrado

        Me.ctrlCalendario.Left = Me.Width - (ctrlCalendario.Width + 25)
        Me.ctrlCalendario.Top = 45

        ' When the height already matches, the calendar's own layout routine is called directly
        ' instead of changing the height.
        If Me.ctrlCalendario.Height <> Me.Height - 45 Then
            Me.ctrlCalendario.Height = Me.Height - 45
        Else
            Me.ctrlCalendario.LlevarControlSizeYPosiciones(True)
        End If
    End Sub

#End Region
#Region "_grid MANEJO GRAL"
    ''' <summary>
    ''' Ignored while not visible, while loading and while _bActualizaCalendario is set. Only the
    ''' Diarios and TesoreriaDiaria views update toolbar enabling and tooltips, and only the
    ''' Diarios, Semanales and Meses views run their row-activation routine.
    ''' </summary>
    Private Sub _gridAfterRowActivate(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.EsVisible And Not IsLoading AndAlso Not Me._bActualizaCalendario Then

            Select Case Me._actualVista
                Case enCurrentNotebookView.TesoreriaDiaria
                    ActualizarHabilitacionYTooltipsParaHerramientas()

                Case enCurrentNotebookView.Diarios
                    GridRowActivarDiarios()
                    ActualizarHabilitacionYTooltipsParaHerramientas()

                Case enCurrentNotebookView.Semanales
                    GridRowActivarSemanales()

                Case enCurrentNotebookView.Meses
                    GridRowActivarMeses()

            End Select

        End If
    End Sub

    ''' <summary>
    ''' Steps the selected day back by one, dropping any time part, through
    ''' ManejarCambiarFechaConCheckPeriodo.
    ''' </summary>
    Private Sub _btnGridDiaPrevioOnButtonClicked(ByVal sender As MimeNix.GTBoton)
        Me.ManejarCambiarFechaConCheckPeriodo(Me._dtActualSelecionadaDia.Date.AddDays(-1), True)
    End Sub
    ''' <summary>
    ''' Same as the previous-day button, one day forward.
    ''' </summary>
    Private Sub _btnGridDiaSiguienteOnButtonClicked(ByVal sender As MimeNix.GTBoton)
        Me.ManejarCambiarFechaConCheckPeriodo(Me._dtActualSelecionadaDia.Date.AddDays(1), True)
    End Sub
#End Region
#Region "_gridMensual"
    ''' <summary>
    ''' Cancels a column move when any moved header is the month-name column or sits at visible
    ''' position 0, so that column cannot be dragged. The other three grids follow the same rule
    ''' with their own key column.
    ''' </summary>
    Private Sub _grdMensualBeforeColPosChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.BeforeColPosChangedEventArgs)
        Dim ii As Integer

        If e.PosChanged = PosChanged.Moved Then
            For ii = 0 To e.ColumnHeaders.Length - 1
                If DirectCast(e.ColumnHeaders(ii), HeaderBase).Column.Key = COLME_NombreMes Or e.ColumnHeaders(ii).VisiblePosition = 0 Then
                    e.Cancel = True
                    Exit For
                End If
            Next
        End If
    End Sub
#End Region
#Region "_gridSemanal"
    ''' <summary>
    ''' Same rule as the monthly grid, with the week-number column as the fixed one.
    ''' </summary>
    Private Sub _grdSemanalBeforeColPosChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.BeforeColPosChangedEventArgs)
        Dim ii As Integer

        If e.PosChanged = PosChanged.Moved Then
            For ii = 0 To e.ColumnHeaders.Length - 1
                If DirectCast(e.ColumnHeaders(ii), HeaderBase).Column.Key = COLSE_NroSemana Or e.ColumnHeaders(ii).VisiblePosition = 0 Then
                    e.Cancel = True
                    Exit For
                End If
            Next
        End If
    End Sub
#End Region
#Region "_gridDia"
    ''' <summary>
    ''' Same rule, with the day-name column as the fixed one.
    ''' </summary>
    Private Sub _grdDiaBeforeColPosChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.BeforeColPosChangedEventArgs)
        Dim ii As Integer

        If e.PosChanged = PosChanged.Moved Then
            For ii = 0 To e.ColumnHeaders.Length - 1
                If DirectCast(e.ColumnHeaders(ii), HeaderBase).Column.Key = COLDI_NombreDia Or e.ColumnHeaders(ii).VisiblePosition = 0 Then
                    e.Cancel = True
                    Exit For
                End If
            Next
        End If
    End Sub
#End Region
#Region "_grdTesoreriaDiaria"
    ''' <summary>
    ''' Same rule, with the notification column as the fixed one.
    ''' </summary>
    Private Sub _grdTesoreriaDiariaBeforeColPosChanged(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.BeforeColPosChangedEventArgs)
        Dim ii As Integer

        If e.PosChanged = PosChanged.Moved Then
            For ii = 0 To e.ColumnHeaders.Length - 1
                If DirectCast(e.ColumnHeaders(ii), HeaderBase).Column.Key = COLTD_Notificacion Or e.ColumnHeaders(ii).VisiblePosition = 0 Then
                    e.Cancel = True
                    Exit For
                End If
            Next
        End If
    End Sub
#End Region

#Region "_grid manejo Key Keydown"

    ''' <summary>
    ''' A double-click is handled by the routine for the current view; any other view ignores it.
    ''' </summary>
    Private Sub _gridDoubleClickRow(ByVal sender As Object, ByVal e As DoubleClickRowEventArgs)
        Select Case Me._actualVista
            Case enCurrentNotebookView.Meses
                GridDoubleClickRowMeses()

            Case enCurrentNotebookView.Semanales
                GridDoubleClickRowSemanales()

            Case enCurrentNotebookView.Diarios
                GridDoubleClickRowDiarios()

            Case enCurrentNotebookView.TesoreriaDiaria
                GridDoubleClickRowTesoreriaDiaria()

        End Select
    End Sub
    ''' <summary>
    ''' The key event is passed to the current view's routine; any other view ignores it.
    ''' </summary>
    Private Sub _gridKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        Select Case Me._actualVista
            Case enCurrentNotebookView.Meses
                GridKeyDownMeses(e)

            Case enCurrentNotebookView.Semanales
                GridKeyDownSemanales(e)

            Case enCurrentNotebookView.Diarios
                GridKeyDownDiarios(e)

            Case enCurrentNotebookView.TesoreriaDiaria
                GridKeyDownTesoreriaDiaria(e)

        End Select
    End Sub
#End Region

#Region "_grid Sistema Cambio Row Activo"
    ''' <summary>
    ''' Focus is shown by redrawing the month-name cell image with a final flag of True.
    ''' _grdMensual.Tag holds the row last drawn that way, so that row is redrawn with False first.
    ''' Every row's Tag must hold a FechaInicialUltimo. A failure while clearing is swallowed, but
    ''' one while drawing the new row propagates.
    ''' </summary>
    Private Sub _gridMensualBeforeRowActivate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.RowEventArgs)
        Dim dtMinFecha As FechaInicialUltimo = Nothing
        Dim rowActual As UltraGridRow = Nothing

        If Me._grdMensual.Tag IsNot Nothing Then
            Try
                rowActual = DirectCast(Me._grdMensual.Tag, UltraGridRow)
                dtMinFecha = DirectCast(rowActual.Tag, FechaInicialUltimo)
                rowActual.Cells(COLME_NombreMes).Value = DrawNroImageSemanal(CalendarioInfo.ObtenerMesDelAnoLargo(dtMinFecha.FechaInicial.Month), dtMinFecha.FechaInicial.Year.ToString, False)
            Catch
                'throw away. not big deal if we can't erase the focus
            End Try
        End If

        rowActual = e.Row
        If rowActual IsNot Nothing Then
            dtMinFecha = DirectCast(rowActual.Tag, FechaInicialUltimo)
            rowActual.Cells(COLME_NombreMes).Value = DrawNroImageSemanal(CalendarioInfo.ObtenerMesDelAnoLargo(dtMinFecha.FechaInicial.Month), dtMinFecha.FechaInicial.Year.ToString, True)
            ' Remembered so the next activation can clear this row's focus image.
            Me._grdMensual.Tag = rowActual
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the monthly grid, but the cell shows the week number of the row's first date
    ''' formatted "#00", so week 7 shows as 07, together with the year.
    ''' </summary>
    Private Sub _gridSemnalBeforeRowActivate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.RowEventArgs)
        Dim dtMinFecha As FechaInicialUltimo = Nothing
        Dim rowActual As UltraGridRow = Nothing

        If Me._grdSemanal.Tag IsNot Nothing Then
            Try
                rowActual = DirectCast(Me._grdSemanal.Tag, UltraGridRow)
                dtMinFecha = DirectCast(rowActual.Tag, FechaInicialUltimo)
                rowActual.Cells(COLSE_NroSemana).Value = DrawNroImageSemanal(Format(ctrlCalendario.ObtenerNroDeSemanaParaFecha(dtMinFecha.FechaInicial), "#00"), dtMinFecha.FechaInicial.Year.ToString, False)
            Catch
                'throw away. not big deal if we can't erase the focus
            End Try
        End If

        rowActual = e.Row
        If rowActual IsNot Nothing Then
            dtMinFecha = DirectCast(rowActual.Tag, FechaInicialUltimo)
            rowActual.Cells(COLSE_NroSemana).Value = DrawNroImageSemanal(Format(ctrlCalendario.ObtenerNroDeSemanaParaFecha(dtMinFecha.FechaInicial), "#00"), dtMinFecha.FechaInicial.Year.ToString, True)
            Me._grdSemanal.Tag = rowActual

        End If
    End Sub


    ''' <summary>
    ''' Same pattern for the day grid. Each row's Tag holds a TesoreriaDia, and the cell combines
    ''' the long weekday name with the short date.
    ''' </summary>
    Private Sub _gridDiaBeforeRowActivate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.RowEventArgs)
        Dim tesoreriaDia As TesoreriaDia = Nothing
        Dim rowActual As UltraGridRow = Nothing

        If Me._grdDia.Tag IsNot Nothing Then
            Try
                rowActual = DirectCast(Me._grdDia.Tag, UltraGridRow)
                tesoreriaDia = DirectCast(rowActual.Tag, TesoreriaDia)
                rowActual.Cells(COLDI_NombreDia).Value = DrawNroImageSemanal(CalendarioInfo.ObtenerDiaDeLaSemanaLargo(tesoreriaDia.Fecha.DayOfWeek), CalendarioInfo.ObtenerFechaCorto(tesoreriaDia.Fecha), False)
            Catch
                'throw away. not big deal if we can't erase the focus
            End Try
        End If

        rowActual = e.Row
        If rowActual IsNot Nothing Then
            tesoreriaDia = DirectCast(rowActual.Tag, TesoreriaDia)
            rowActual.Cells(COLDI_NombreDia).Value = DrawNroImageSemanal(CalendarioInfo.ObtenerDiaDeLaSemanaLargo(tesoreriaDia.Fecha.DayOfWeek), CalendarioInfo.ObtenerFechaCorto(tesoreriaDia.Fecha), True)
            Me._grdDia.Tag = rowActual

        End If
    End Sub

#End Region

End Class
