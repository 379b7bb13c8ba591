' Applies the current font and row-height settings to this desktop control's grids and notebook
' background, and handles the dispatcher commands that change company, period, language, visible
' date, data or presentation. LlevarEstiloTexto restyles the five grids through
' LlevarEstiloTextoGrids, copies the grid heights and margins to _fondoDeControl, then repositions
' and repaints. Most _CDS_ handlers end by calling the same helpers: ManejarActualPeriodo before
' ManejarVista, then LlevarTexto, LlevarEstiloTexto and
' ActualizarHabilitacionYTooltipsParaHerramientas. Styling depends on SchemaFuente heights, the
' connected user's row height and the selected company's FechaSaldoInicial, so a restyle is needed
' whenever any of these change.
#Region " Importaciones "

Imports CysaTo
Imports System.Windows.Forms
Imports System
Imports MimeNix.Estilos
Imports MimeNix
Imports DorraVik
Imports AlroVio
Imports GTAyudaDeIconos
Imports Infragistics.Win.UltraWinGrid

#End Region

Partial Public Class ctrlPlugInMiTesoreriaEscritorio
    Inherits ctrlPlugInBase

#Region " Variables Miembros "

#End Region

#Region " Variables Miembros - Vista Meses "

#End Region

#Region " Variables Miembros - Vista Semanal "

#End Region

#Region " Variables Miembros - Vista Dia "

#End Region

#Region " Variables Miembros - VistaTesoreriaDiaria "

#End Region

#Region " Variables Miembros - Vista Tabla Diaria Total "

#End Region

#Region " Variables Miembros - Titulo "

#End Region

#Region " Variables Miembros - Estilo Aspecto Control "

#End Region

#Region " Metodos Privados "

#Region " Metodos privados - Dibujar - Estilo Tecto "

    ''' <summary>
    ''' Restyles every grid first, so the row heights the grids now use match the heights passed to
    ''' the background below. It ends with HandleControlPositions and Invalidate so that layout and
    ''' painting pick up the new margins.
    ''' </summary>
    Private Sub LlevarEstiloTexto()
        Dim columnaUltraGrid As UltraGridColumn = Nothing
        Dim iUltraGridColumnAnchuraHeigth As Integer = -1

        Me.LlevarEstiloTextoGrids()

        Me._fondoDeControl.GridAlturaCabecera = SchemaFuente.GridAlturaCabecera
        Me._fondoDeControl.GridAlturaCampo = SchemaFuente.GridAlturaCampo

        ' Only the daily treasury view reserves a bottom margin for the totals grid. With a header
        ' height of 24 and a field height of 20, the lower margin is 80 + 24 + 20 = 124 and the
        ' red line sits at 24 - 6 = 18. Every other view uses a lower margin of 0 and a red line
        ' margin of 75.
        If Me._actualVista = enCurrentNotebookView.TesoreriaDiaria Then
            Me._fondoDeControl.NotebookLowerMargin = 80 + SchemaFuente.GridAlturaCabecera + SchemaFuente.GridAlturaCampo
            Me._fondoDeControl.NotebookRedLineMargin = SchemaFuente.GridAlturaCabecera - 6
        Else
            Me._fondoDeControl.NotebookLowerMargin = 0
            Me._fondoDeControl.NotebookRedLineMargin = 75
        End If

        Me._fondoDeControl.LlevarTexto(TEXTO_Periodo, SchemaFuente.FuenteScreenInfo)
        Me._fondoDeControl.LlevarTexto(TEXTO_GridTitulo, SchemaFuente.FuenteGridCabecera)

        HandleControlPositions()
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Restyles the monthly, weekly, day, daily treasury and daily total grids in that order. The
    ''' last step reads Rows(0) of the totals grid, so that grid must already hold a row when this
    ''' runs.
    ''' </summary>
    Private Sub LlevarEstiloTextoGrids()
        Me.LlevarEstiloTextoGridMeses()
        Me.LlevarEstiloTextoGridSemanes()
        Me.LlevarEstiloTextoGridDias()
        Me.LlevarEstiloTextoTesoreriaDiaria()
        Me.LlevarEstiloTextoTesoreriaDiariaTotal()
    End Sub

    ''' <summary>
    ''' Fixes the width of the notification column to the header height and rebuilds the icons of
    ''' each month row at the user's row height. Banco, Caja and Remanente cells get the details
    ''' icon only for periods that end on or after the company's initial balance date.
    ''' </summary>
    Private Sub LlevarEstiloTextoGridMeses()
        Dim columnaUltraGrid As UltraGridColumn = Nothing
        Dim iUltraGridColumnAnchuraHeigth As Integer = -1
        Dim filaUltraGrid As UltraGridRow = Nothing
        Dim bmpIcono As Bitmap = Nothing
        Dim fechasPeriodos As RalvoNia.FechaInicialUltimo = Nothing

        ' The border overrides and the scrollbar helper's row-height update follow the height
        ' change, so they see the new row height.
        DorraVik.GridSkinBase.LlevarGridAltura(Me._grdMensual)

        Me._grdMensual.DisplayLayout.Bands(0).Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        Me._grdMensual.DisplayLayout.Bands(0).Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None

        Me._grdMensualAyudaGridScrollBar.ActalizarGridRowAltura()

        ' The notification column is made square: its width equals the header height, e.g. a
        ' header height of 22 fixes the column at 22 pixels.
        iUltraGridColumnAnchuraHeigth = SchemaFuente.GridAlturaCabecera

        'Cambiar anchura columnas
        columnaUltraGrid = Me._grdMensual.DisplayLayout.Bands(0).Columns(COLME_Notificacion)
        ' Both branches end with MinWidth, MaxWidth and Width all equal to the target. When
        ' shrinking, the minimum is lowered before the maximum, and when growing, the maximum is
        ' raised before the minimum, so the minimum never exceeds the maximum during the change.
        If columnaUltraGrid.Width > iUltraGridColumnAnchuraHeigth Then
            columnaUltraGrid.MinWidth = iUltraGridColumnAnchuraHeigth
            columnaUltraGrid.MaxWidth = iUltraGridColumnAnchuraHeigth
            columnaUltraGrid.Width = iUltraGridColumnAnchuraHeigth
        Else
            columnaUltraGrid.MaxWidth = iUltraGridColumnAnchuraHeigth
            columnaUltraGrid.MinWidth = iUltraGridColumnAnchuraHeigth
            columnaUltraGrid.Width = iUltraGridColumnAnchuraHeigth
        End If
        columnaUltraGrid.Header.Appearance.Image = IconoParaGrid.ObtenerIconoParaNotificacionSimbolCabacera(SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)

        ' One bitmap is created per call and shared by all the Banco, Caja and Remanente cells
        ' that show it.
        bmpIcono = IconoParaGrid.ObtenerBaseIconoParaVisualizarDetalles(SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)

        For Each filaUltraGrid In Me._grdMensual.Rows

            ' The cell's Tag keeps the integer notification code and Value keeps only the picture,
            ' so icons can be rebuilt at a new size without reloading data.
            filaUltraGrid.Cells(COLME_Notificacion).Value = IconoParaGrid.ObtenerIconoParaNotificacionSimbol(CInt(filaUltraGrid.Cells(COLME_Notificacion).Tag), SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)

            ' Each row's Tag must hold a FechaInicialUltimo. CType throws for any other type, and
            ' a Nothing tag fails when FechaUltimo is read.
            fechasPeriodos = CType(filaUltraGrid.Tag, RalvoNia.FechaInicialUltimo)

            ' With an initial balance date of 1 March, a row ending 28 February loses the icon and
            ' a row ending 31 March shows it. A period ending on the date itself counts as
            ' included.
            If fechasPeriodos.FechaUltimo >= SistemaPreferencias.EmpresaSeleccionada.FechaSaldoInicial Then

                filaUltraGrid.Cells(COLME_Banco).Appearance.Image = bmpIcono
                filaUltraGrid.Cells(COLME_Caja).Appearance.Image = bmpIcono
                filaUltraGrid.Cells(COLME_Remanente).Appearance.Image = bmpIcono

            Else

                filaUltraGrid.Cells(COLME_Banco).Appearance.Image = Nothing
                filaUltraGrid.Cells(COLME_Caja).Appearance.Image = Nothing
                filaUltraGrid.Cells(COLME_Remanente).Appearance.Image = Nothing

            End If

        Next

    End Sub

    ''' <summary>
    ''' Same styling as the monthly grid, applied to the weekly grid with the COLSE_ columns. Each
    ''' row's Tag must hold a FechaInicialUltimo whose FechaUltimo decides whether the details icon
    ''' is shown.
    ''' </summary>
    Private Sub LlevarEstiloTextoGridSemanes()
        Dim columnaUltraGrid As UltraGridColumn = Nothing
        Dim iUltraGridColumnAnchuraHeigth As Integer = -1
        Dim filaUltraGrid As UltraGridRow = Nothing
        Dim bmpIcono As Bitmap = Nothing
        Dim fechasPeriodos As RalvoNia.FechaInicialUltimo = Nothing

        DorraVik.GridSkinBase.LlevarGridAltura(Me._grdSemanal)

        Me._grdSemanal.DisplayLayout.Bands(0).Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        Me._grdSemanal.DisplayLayout.Bands(0).Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None

        Me._grdSemanalAyudaGridScrollBar.ActalizarGridRowAltura()

        iUltraGridColumnAnchuraHeigth = SchemaFuente.GridAlturaCabecera

        'Cambiar anchura columnas
        columnaUltraGrid = Me._grdSemanal.DisplayLayout.Bands(0).Columns(COLSE_Notificacion)
        If columnaUltraGrid.Width > iUltraGridColumnAnchuraHeigth Then
            columnaUltraGrid.MinWidth = iUltraGridColumnAnchuraHeigth
            columnaUltraGrid.MaxWidth = iUltraGridColumnAnchuraHeigth
            columnaUltraGrid.Width = iUltraGridColumnAnchuraHeigth
        Else
            columnaUltraGrid.MaxWidth = iUltraGridColumnAnchuraHeigth
            columnaUltraGrid.MinWidth = iUltraGridColumnAnchuraHeigth
            columnaUltraGrid.Width = iUltraGridColumnAnchuraHeigth
        End If
        columnaUltraGrid.Header.Appearance.Image = IconoParaGrid.ObtenerIconoParaNotificacionSimbolCabacera(SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)

        bmpIcono = IconoParaGrid.ObtenerBaseIconoParaVisualizarDetalles(SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)

        For Each filaUltraGrid In Me._grdSemanal.Rows

            ' The Tag is cast before the notification icon is rebuilt, so a row with a wrong Tag
            ' type fails before its notification cell is touched.
            fechasPeriodos = CType(filaUltraGrid.Tag, RalvoNia.FechaInicialUltimo)

            filaUltraGrid.Cells(COLSE_Notificacion).Value = IconoParaGrid.ObtenerIconoParaNotificacionSimbol(CInt(filaUltraGrid.Cells(COLSE_Notificacion).Tag), SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)

            If fechasPeriodos.FechaUltimo >= SistemaPreferencias.EmpresaSeleccionada.FechaSaldoInicial Then

                filaUltraGrid.Cells(COLSE_Banco).Appearance.Image = bmpIcono
                filaUltraGrid.Cells(COLSE_Caja).Appearance.Image = bmpIcono
                filaUltraGrid.Cells(COLSE_Remanente).Appearance.Image = bmpIcono

            Else

                filaUltraGrid.Cells(COLSE_Banco).Appearance.Image = Nothing
                filaUltraGrid.Cells(COLSE_Caja).Appearance.Image = Nothing
                filaUltraGrid.Cells(COLSE_Remanente).Appearance.Image = Nothing

            End If


        Next

    End Sub

    ''' <summary>
    ''' Same styling for the day grid. Here the row Tag is a TesoreriaDia, and the single day's
    ''' Fecha is compared with the initial balance date instead of a period end.
    ''' </summary>
    Private Sub LlevarEstiloTextoGridDias()
        Dim columnaUltraGrid As UltraGridColumn = Nothing
        Dim iUltraGridColumnAnchuraHeigth As Integer = -1
        Dim filaUltraGrid As UltraGridRow = Nothing
        Dim bmpIcono As Bitmap = Nothing
        Dim tesoreriaDiaFila As GTAccesoCapaDatosSoporte.TesoreriaDia = Nothing

        DorraVik.GridSkinBase.LlevarGridAltura(Me._grdDia)

        Me._grdDia.DisplayLayout.Bands(0).Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        Me._grdDia.DisplayLayout.Bands(0).Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None

        Me._grdDiaAyudaGridScrollBar.ActalizarGridRowAltura()

        iUltraGridColumnAnchuraHeigth = SchemaFuente.GridAlturaCabecera

        'Cambiar anchura columnas
        columnaUltraGrid = Me._grdDia.DisplayLayout.Bands(0).Columns(COLDI_Notificacion)
        If columnaUltraGrid.Width > iUltraGridColumnAnchuraHeigth Then
            columnaUltraGrid.MinWidth = iUltraGridColumnAnchuraHeigth
            columnaUltraGrid.MaxWidth = iUltraGridColumnAnchuraHeigth
            columnaUltraGrid.Width = iUltraGridColumnAnchuraHeigth
        Else
            columnaUltraGrid.MaxWidth = iUltraGridColumnAnchuraHeigth
            columnaUltraGrid.MinWidth = iUltraGridColumnAnchuraHeigth
            columnaUltraGrid.Width = iUltraGridColumnAnchuraHeigth
        End If
        columnaUltraGrid.Header.Appearance.Image = IconoParaGrid.ObtenerIconoParaNotificacionSimbolCabacera(SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)

        bmpIcono = IconoParaGrid.ObtenerBaseIconoParaVisualizarDetalles(SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)

        For Each filaUltraGrid In Me._grdDia.Rows

            tesoreriaDiaFila = CType(filaUltraGrid.Tag, GTAccesoCapaDatosSoporte.TesoreriaDia)

            filaUltraGrid.Cells(COLDI_Notificacion).Value = IconoParaGrid.ObtenerIconoParaNotificacionSimbol(CInt(filaUltraGrid.Cells(COLDI_Notificacion).Tag), SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)

            ' A day exactly on FechaSaldoInicial shows the details icon, and the day before it
            ' shows none.
            If tesoreriaDiaFila.Fecha >= SistemaPreferencias.EmpresaSeleccionada.FechaSaldoInicial Then

                filaUltraGrid.Cells(COLDI_Banco).Appearance.Image = bmpIcono
                filaUltraGrid.Cells(COLDI_Caja).Appearance.Image = bmpIcono
                filaUltraGrid.Cells(COLDI_Remanente).Appearance.Image = bmpIcono
            Else
                filaUltraGrid.Cells(COLDI_Banco).Appearance.Image = Nothing
                filaUltraGrid.Cells(COLDI_Caja).Appearance.Image = Nothing
                filaUltraGrid.Cells(COLDI_Remanente).Appearance.Image = Nothing
            End If

        Next

    End Sub

    ''' <summary>
    ''' Fixes four icon columns of the daily treasury grid (type, entity, status, notification) to
    ''' the header height and regenerates each column's icons at the user's row height. It walks the
    ''' rows once per column, so each pass depends only on its own column's data.
    ''' </summary>
    Private Sub LlevarEstiloTextoTesoreriaDiaria()
        Dim columnaUltraGrid As UltraGridColumn = Nothing
        Dim iUltraGridColumnAnchuraHeigth As Integer = -1
        Dim filaUltraGrid As UltraGridRow = Nothing

        DorraVik.GridSkinBase.LlevarGridAltura(Me._grdTesoreriaDiaria)

        Me._grdTesoreriaDiaria.DisplayLayout.Bands(0).Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        Me._grdTesoreriaDiaria.DisplayLayout.Bands(0).Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.None

        Me._grdTesoreriaDiariaAyudaGridScrollBar.ActalizarGridRowAltura()

        iUltraGridColumnAnchuraHeigth = SchemaFuente.GridAlturaCabecera

        'Cambiar anchura columnas
        'Columna Icono del TIPO de apunte
        columnaUltraGrid = Me._grdTesoreriaDiaria.DisplayLayout.Bands(0).Columns(COLTD_TipoApunte)
        If columnaUltraGrid.Width > iUltraGridColumnAnchuraHeigth Then
            columnaUltraGrid.MinWidth = iUltraGridColumnAnchuraHeigth
            columnaUltraGrid.MaxWidth = iUltraGridColumnAnchuraHeigth
            columnaUltraGrid.Width = iUltraGridColumnAnchuraHeigth
        Else
            columnaUltraGrid.MaxWidth = iUltraGridColumnAnchuraHeigth
            columnaUltraGrid.MinWidth = iUltraGridColumnAnchuraHeigth
            columnaUltraGrid.Width = iUltraGridColumnAnchuraHeigth
        End If
        columnaUltraGrid.Header.Appearance.Image = IconoParaGrid.ObtenerIconoParaApunteTipoCabacera(SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)

        For Each filaUltraGrid In Me._grdTesoreriaDiaria.Rows

            ' The type icon comes from the cell Tag cast to enIconIDTipo, so the Tag must hold a
            ' value that converts to that enum.
            filaUltraGrid.Cells(COLTD_TipoApunte).Value = IconoParaGrid.ObtenerIconoParaApunteTipo(CType(filaUltraGrid.Cells(COLTD_TipoApunte).Tag, enIconIDTipo), SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)

        Next

        'Columna Icono de la ENTIDAD
        columnaUltraGrid = Me._grdTesoreriaDiaria.DisplayLayout.Bands(0).Columns(COLTD_Entidad)
        If columnaUltraGrid.Width > iUltraGridColumnAnchuraHeigth Then
            columnaUltraGrid.MinWidth = iUltraGridColumnAnchuraHeigth
            columnaUltraGrid.MaxWidth = iUltraGridColumnAnchuraHeigth
            columnaUltraGrid.Width = iUltraGridColumnAnchuraHeigth
        Else
            columnaUltraGrid.MaxWidth = iUltraGridColumnAnchuraHeigth
            columnaUltraGrid.MinWidth = iUltraGridColumnAnchuraHeigth
            columnaUltraGrid.Width = iUltraGridColumnAnchuraHeigth
        End If
        columnaUltraGrid.Header.Appearance.Image = IconoParaGrid.ObtenerIconoParaEntidadCabacera(SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)

        For Each filaUltraGrid In Me._grdTesoreriaDiaria.Rows
            ' Unlike the other columns, the entity icon is taken from the row Tag, which must be
            ' an ApunteEntity, using its EntidadDestino.
            filaUltraGrid.Cells(COLTD_Entidad).Value = IconoParaGrid.ObtenerIconoParaEntidad(CType(filaUltraGrid.Tag, CysaTo.EntityClasses.ApunteEntity).EntidadDestino, SistemaPreferencias.UsuarioConectado.AlturaDeLaFila, 2)
        Next

        'Columna Icono de ESTATUS
        columnaUltraGrid = Me._grdTesoreriaDiaria.DisplayLayout.Bands(0).Columns(COLTD_Estatus)
        If columnaUltraGrid.Width > iUltraGridColumnAnchuraHeigth Then
            columnaUltraGrid.MinWidth = iUltraGridColumnAnchuraHeigth
            columnaUltraGrid.MaxWidth = iUltraGridColumnAnchuraHeigth
            columnaUltraGrid.Width = iUltraGridColumnAnchuraHeigth
        Else
            columnaUltraGrid.MaxWidth = iUltraGridColumnAnchuraHeigth
            columnaUltraGrid.MinWidth = iUltraGridColumnAnchuraHeigth
            columnaUltraGrid.Width = iUltraGridColumnAnchuraHeigth
        End If
        columnaUltraGrid.Header.Appearance.Image = IconoParaGrid.ObtenerIconoParaApunteEstatusCabacera(SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)

        For Each filaUltraGrid In Me._grdTesoreriaDiaria.Rows
            ' The status cell Tag must convert to enDBApunteEstatus for the cast to succeed.
            filaUltraGrid.Cells(COLTD_Estatus).Value = IconoParaGrid.ObtenerIconoParaApunteEstatus(CType(filaUltraGrid.Cells(COLTD_Estatus).Tag, GTAccesoCapaDatosSoporte.enDBApunteEstatus), SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)
        Next

        'Columna Icono Notificacion
        columnaUltraGrid = Me._grdTesoreriaDiaria.DisplayLayout.Bands(0).Columns(COLTD_Notificacion)
        If columnaUltraGrid.Width > iUltraGridColumnAnchuraHeigth Then
            columnaUltraGrid.MinWidth = iUltraGridColumnAnchuraHeigth
            columnaUltraGrid.MaxWidth = iUltraGridColumnAnchuraHeigth
            columnaUltraGrid.Width = iUltraGridColumnAnchuraHeigth
        Else
            columnaUltraGrid.MaxWidth = iUltraGridColumnAnchuraHeigth
            columnaUltraGrid.MinWidth = iUltraGridColumnAnchuraHeigth
            columnaUltraGrid.Width = iUltraGridColumnAnchuraHeigth
        End If
        columnaUltraGrid.Header.Appearance.Image = IconoParaGrid.ObtenerIconoParaNotificacionSimbolCabacera(SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)

        For Each filaUltraGrid In Me._grdTesoreriaDiaria.Rows

            ' Notification codes are read as integers from the cell Tag, as in the other grids.
            filaUltraGrid.Cells(COLTD_Notificacion).Value = IconoParaGrid.ObtenerIconoParaNotificacionSimbol(CInt(filaUltraGrid.Cells(COLTD_Notificacion).Tag), SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)

        Next

    End Sub

    ''' <summary>
    ''' The totals grid has a single row of interest, Rows(0), which must exist or the indexer
    ''' throws. Its icons depend on the currently selected day rather than on a per-row date: the
    ''' details icon is shown when that day is on or after the initial balance date.
    ''' </summary>
    Private Sub LlevarEstiloTextoTesoreriaDiariaTotal()
        Dim bmpIcono As Bitmap = Nothing
        Dim filaUltraGrid As UltraGridRow = Nothing

        ' The cell and row border overrides and the scrollbar helper update are not applied to
        ' this grid, only the height change.
        DorraVik.GridSkinBase.LlevarGridAltura(Me._grdTesoreriaDiariaTotal)

        If Me._dtActualSelecionadaDia >= SistemaPreferencias.EmpresaSeleccionada.FechaSaldoInicial Then

            bmpIcono = IconoParaGrid.ObtenerBaseIconoParaVisualizarDetalles(SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)

            Me._grdTesoreriaDiariaTotal.Rows(0).Cells(COLTDT_Caja).Appearance.Image = bmpIcono
            Me._grdTesoreriaDiariaTotal.Rows(0).Cells(COLTDT_Banco).Appearance.Image = bmpIcono
            Me._grdTesoreriaDiariaTotal.Rows(0).Cells(COLTDT_Remanente).Appearance.Image = bmpIcono

        Else

            Me._grdTesoreriaDiariaTotal.Rows(0).Cells(COLTDT_Caja).Appearance.Image = Nothing
            Me._grdTesoreriaDiariaTotal.Rows(0).Cells(COLTDT_Banco).Appearance.Image = Nothing
            Me._grdTesoreriaDiariaTotal.Rows(0).Cells(COLTDT_Remanente).Appearance.Image = Nothing
        End If

    End Sub


#End Region

#Region " Metodos privados - CommandDispatcher - Modificar datos configuracion "

    ''' <summary>
    ''' Re-applies the user's colour for non-working days to the calendar text.
    ''' </summary>
    Private Sub _CDS_ModUsuarioActColorDiasNoLaborables(ByVal data As Object)

        Me.ctrlCalendario.LlevarColorTextoDiaNoLaborables()

    End Sub

    ''' <summary>
    ''' Copies the selected company's non-working days to the calendar.
    ''' </summary>
    Private Sub _CDS_ModDiaNoLaborables(ByVal data As Object)

        Me.ctrlCalendario.DiaNoLaborables = SistemaPreferencias.EmpresaSeleccionada.DiaNoLaborableDia

    End Sub

#End Region

#Region " Metodos privados - CommandDispatcher - Modificar Idioma "

    ''' <summary>
    ''' Rebuilds the control's texts, passing True to LlevarTexto, whereas the company and data
    ''' handlers pass False.
    ''' </summary>
    Private Sub _CDS_ActIdioma(ByVal data As Object)
        Me.LlevarTexto(True)
    End Sub

#End Region

#Region " Metodos privados - CommandDispatcher - Actualizar Aviso de Licencia "

    ''' <summary>
    ''' Re-evaluates EsActivacionValida and stores the result in _bfeTuwL.
    ''' </summary>
    Private Sub _CDS_ActAL(ByVal data As Object)
        Me._bfeTuwL = Me.EsActivacionValida()
    End Sub

#End Region

#Region " Metodos privados - CommandDispatcher - Actualizar dia nuevo "

    ''' <summary>
    ''' The stored result is re-evaluated before the calendar is moved to the current day.
    ''' </summary>
    Private Sub _CDS_ActDiaNuevo(ByVal data As Object)
        Me._bfeTuwL = Me.EsActivacionValida()

        Me.ctrlCalendario.LlevarHoy()
    End Sub

#End Region

#Region " Metodos privados - CommandDispatcher - Actualizar y modificar datos por cambiar empresa y periodo "

    ''' <summary>
    ''' Handles a change of connected user, company or periods by rebuilding the calendar from the
    ''' selected company and then reloading period, view, texts, styling and tool states.
    ''' </summary>
    Private Sub _CDS_ActUsuarioConectado_ActEmpresaCambiar_ModPeriodos(ByVal data As Object)

        Dim empresaActual As EmpresaSeleccionada = Nothing

        Me._bfeTuwL = Me.EsActivacionValida()

        empresaActual = SistemaPreferencias.EmpresaSeleccionada

        ' An initialized calendar is reloaded in place; otherwise it is initialized once with the
        ' same dates and flags plus the MoreOneCalendar type.
        If Me.ctrlCalendario.EsInitializado = True Then
            Me.ctrlCalendario.LlevarCalendario(Date.Today, empresaActual.FechaPrimerPeriodoPosiblePrimerDia, empresaActual.FechaUltimoPeriodoPosibleUltimoDia, empresaActual.FechaSaldoInicial, empresaActual.Empresa.FechaPeriodoInicialEmpresa, empresaActual.DiaNoLaborableDia, empresaActual.ParametroSabadoEsDiaNoLaboral)
        Else
            Me.ctrlCalendario.Inicializar(Date.Today, empresaActual.FechaPrimerPeriodoPosiblePrimerDia, empresaActual.FechaUltimoPeriodoPosibleUltimoDia, empresaActual.FechaSaldoInicial, empresaActual.Empresa.FechaPeriodoInicialEmpresa, empresaActual.DiaNoLaborableDia, empresaActual.ParametroSabadoEsDiaNoLaboral, GTCalendarioBox.enTipoDeCalendario.MoreOneCalendar)
        End If

        ' ManejarActualPeriodo runs before ManejarVista, and both receive Date.MinValue, so no
        ' specific day is kept from before the change.
        Me.ManejarActualPeriodo(Date.MinValue, True)
        Me.ManejarVista(Date.MinValue)

        Me.LlevarTexto(False)
        ' Styling runs after the data is reloaded, so icon rules use the new company's initial
        ' balance date and the rows of the new period.
        Me.LlevarEstiloTexto()

        Me.ActualizarHabilitacionYTooltipsParaHerramientas()
    End Sub

    ''' <summary>
    ''' Reloads period and view after the current company's data changes, without rebuilding the
    ''' calendar or restyling the grids.
    ''' </summary>
    Private Sub _CDS_ModEmpresaAct(ByVal data As System.Object)
        Me.ManejarActualPeriodo(Date.MinValue, True)
        Me.ManejarVista(Date.MinValue)

        Me.LlevarTexto(False)

        'Tiene que ir después de manejo periodo, porque con el manejo de la fecha inicial los datos se obtiene y muestro.
        Me.ActualizarHabilitacionYTooltipsParaHerramientas()

        ' Only the Saturday flag of the calendar is refreshed here; the other calendar settings
        ' are left as they are.
        Me.ctrlCalendario.SabadoEsDiaNoLaboral = SistemaPreferencias.EmpresaSeleccionada.ParametroSabadoEsDiaNoLaboral
    End Sub

#End Region

#Region " Metodos privados - CommandDispatcher - Ir a fecha y Ver apunte, ver apunte en tpv, acualizar "

    ''' <summary>
    ''' The payload must convert to Boolean with CBool, otherwise an InvalidCastException is thrown.
    ''' </summary>
    Private Sub _CDS_ActPlugInPantallaAbierta(ByVal data As Object)
        Me.PlugInPantallaAbierta = CBool(data)
        Me.ActualizarHabilitacionYTooltipsParaHerramientas()
    End Sub

    ''' <summary>
    ''' Shows a given date in the daily treasury view, changing the period first if the date falls
    ''' outside it. The payload must convert to Date with CDate.
    ''' </summary>
    Private Sub _CDS_VisFechaEnEscritorio(ByVal data As Object)
        Dim dtFecha As Date = Nothing

        dtFecha = CDate(data)

        ' For a period from 1 to 31 January, 5 February takes this branch and 15 January takes the
        ' else branch. Or evaluates both comparisons.
        If dtFecha < SistemaPreferencias.ActualPeriodo.FechaPeriodoInicialDia Or dtFecha > SistemaPreferencias.ActualPeriodo.FechaPeriodoUltimoDia Then

            ' In this branch the view is switched through the button handler without first
            ' assigning _actualVista or calling ManejarVista.
            Me.ManejarCambiarFechaConCheckPeriodo(dtFecha, True)

            If Me._actualVista <> enCurrentNotebookView.TesoreriaDiaria Then
                Me._vistaOnButtonClicked(Me.btnNotebookViewTesoreriaDiaria)
            End If
            Me._grdTesoreriaDiaria.Focus()

        Else

            ' _actualVista is set before the button handler runs, and ManejarVista then rebuilds
            ' the daily view.
            If Me._actualVista <> enCurrentNotebookView.TesoreriaDiaria Then
                Me._actualVista = enCurrentNotebookView.TesoreriaDiaria
                Me._vistaOnButtonClicked(Me.btnNotebookViewTesoreriaDiaria)
                Me.ManejarVista(Date.MinValue)
            End If

            ' The active day is changed only when it differs from the selected day, which avoids
            ' reloading the same day.
            If dtFecha <> Me._dtActualSelecionadaDia Then
                Me.ManejarCambiarDiaActivo(dtFecha, True, True)
            End If


            Me._grdTesoreriaDiaria.Focus()

        End If

    End Sub

    ''' <summary>
    ''' Opens the daily treasury view on the entry's date and then selects that entry in the grid.
    ''' The payload must be an ApunteEntity.
    ''' </summary>
    Private Sub _CDS_VisApunte(ByVal data As Object)

        Dim apunteSeleccionado As CysaTo.EntityClasses.ApunteEntity = Nothing

        apunteSeleccionado = CType(data, CysaTo.EntityClasses.ApunteEntity)

        ' A date outside the current period changes the period first; a date inside it changes
        ' only the view and the active day.
        If apunteSeleccionado.FechaApunte < SistemaPreferencias.ActualPeriodo.FechaPeriodoInicialDia Or apunteSeleccionado.FechaApunte > SistemaPreferencias.ActualPeriodo.FechaPeriodoUltimoDia Then

            Me.ManejarCambiarFechaConCheckPeriodo(apunteSeleccionado.FechaApunte, True)

            If Me._actualVista <> enCurrentNotebookView.TesoreriaDiaria Then
                Me._actualVista = enCurrentNotebookView.TesoreriaDiaria
                Me._vistaOnButtonClicked(Me.btnNotebookViewTesoreriaDiaria)
            End If

            Me._grdTesoreriaDiaria.Focus()

        Else

            If Me._actualVista <> enCurrentNotebookView.TesoreriaDiaria Then
                Me._actualVista = enCurrentNotebookView.TesoreriaDiaria
                Me._vistaOnButtonClicked(Me.btnNotebookViewTesoreriaDiaria)
                Me.ManejarVista(Date.MinValue)
            End If

            If apunteSeleccionado.FechaApunte <> Me._dtActualSelecionadaDia Then
                Me.ManejarCambiarDiaActivo(apunteSeleccionado.FechaApunte, True, True)
            End If

            Me._grdTesoreriaDiaria.Focus()

        End If

        ' Selection runs after either branch, once the grid holds the rows of the entry's day.
        Me.SelecionarApunteGridTesoreriaDiaria(apunteSeleccionado)

    End Sub

    ''' <summary>
    ''' One handler serves entry changes, currency presentation changes and changes to the colour of
    ''' negative remainders. All of them reload the grid data through ActualizarDataDelGrids(True,
    ''' -1).
    ''' </summary>
    Private Sub _CDS_ModApuntes_ModPresentacionMoneda_ModUsuarioActColorRemanentesNegativos(ByVal data As System.Object)

        Me.ActualizarDataDelGrids(True, -1)

    End Sub

    ''' <summary>
    ''' Permission changes only affect which tools are enabled and their tooltips.
    ''' </summary>
    Private Sub _CDS_ModUsuarioActPermisos(ByVal data As Object)
        Me.ActualizarHabilitacionYTooltipsParaHerramientas()
    End Sub


#End Region

#Region " Metodos privados - CommandDispatcher - Modificar Presentacion Visual "

    ''' <summary>
    ''' A presentation change re-applies heights, margins and icon sizes through LlevarEstiloTexto.
    ''' </summary>
    Private Sub _CDS_ModUsuarioActPresentacionVisual(ByVal data As Object)
        Me.LlevarEstiloTexto()
    End Sub

#End Region

#Region " Metodos privados - CommandDispatcher - Modificar datos (normalmente el control se refresca solo a no ser que ha quedado feo) "

    ''' <summary>
    ''' After entities or concepts change, rebuilds the current period so the user stays on the
    ''' selected day. Calendar, period, view, texts and styling are then reloaded.
    ''' </summary>
    Private Sub _CDS_ModEntidades_ModConceptos(ByVal data As Object)

        Dim empresaActual As EmpresaSeleccionada = Nothing

        empresaActual = SistemaPreferencias.EmpresaSeleccionada

        ' The current period is cleared and replaced by a new TesoreriaPeriodo that starts on the
        ' first day of the period containing _dtActualSelecionadaDia, as computed from the
        ' company's initial period date.
        SistemaPreferencias.ActualPeriodo.Clear()
        SistemaPreferencias.ActualPeriodo = New GTAccesoCapaDatosSoporte.TesoreriaPeriodo(RalvoNia.PeriodoInfo.ObtenerPeriodoPrimerDia(Me._dtActualSelecionadaDia, empresaActual.Empresa.FechaPeriodoInicialEmpresa), empresaActual.Empresa)

        If Me.ctrlCalendario.EsInitializado = True Then
            Me.ctrlCalendario.LlevarCalendario(Date.Today, empresaActual.FechaPrimerPeriodoPosiblePrimerDia, empresaActual.FechaUltimoPeriodoPosibleUltimoDia, empresaActual.FechaSaldoInicial, empresaActual.Empresa.FechaPeriodoInicialEmpresa, empresaActual.DiaNoLaborableDia, empresaActual.ParametroSabadoEsDiaNoLaboral)
        Else
            Me.ctrlCalendario.Inicializar(Date.Today, empresaActual.FechaPrimerPeriodoPosiblePrimerDia, empresaActual.FechaUltimoPeriodoPosibleUltimoDia, empresaActual.FechaSaldoInicial, empresaActual.Empresa.FechaPeriodoInicialEmpresa, empresaActual.DiaNoLaborableDia, empresaActual.ParametroSabadoEsDiaNoLaboral, GTCalendarioBox.enTipoDeCalendario.MoreOneCalendar)
        End If

        ' Unlike the company-change handler, this passes the selected day and False instead of
        ' Date.MinValue and True. The calendar selection is reset to the same day before
        ' ManejarVista redraws the view.
        Me.ManejarActualPeriodo(Me._dtActualSelecionadaDia, False)
        Me.ctrlCalendario.DiaSelecionado = Me._dtActualSelecionadaDia
        Me.ManejarVista(Date.MinValue)

        Me.LlevarTexto(False)
        Me.LlevarEstiloTexto()
    End Sub

#End Region

#End Region

End Class
