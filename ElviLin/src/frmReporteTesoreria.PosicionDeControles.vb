' Lays out the treasury report form in code. A report selector combo sits at the top, seven filter
' panels share one spot below it, and two report-settings combos follow, after which the form is
' sized to fit. Every spacing value is read from SchemaFuente and the header line from
' PantallaBackgroundPaint, so changing those settings moves the whole layout together. Inside each
' panel, controls sit at panel-relative positions in rows ControlIncrY apart and in at most two
' 210-wide columns separated by ControlPosX. Every panel is left hidden, and the method
' dereferences each control, so the controls must already exist when it runs.
Imports System.Resources
Imports CysaTo
Imports GTAccesoCapaDatosSoporte
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports DorraVik
Partial Public Class frmReporteTesoreria
    Inherits ElviLin.frmBase

#Region " Diseño - Inicializar Controles "
    ''' <summary>
    ''' Works in three passes: it places the selector combo in form coordinates, then lays out each
    ''' panel's children relative to the panel and sizes the panel from its last row, and finally
    ''' places the settings combos and derives the form size. For example, if ControlPosX were 10, a
    ''' full-width control would be 210*2+10 = 430 wide, and a right-column control would start at
    ''' 0+210+10 = 220 and end at 430, so both columns line up with full-width rows.
    ''' </summary>
    Private Sub InicializarControlesPosicion()
        ' The -1 and False starting values are overwritten from SchemaFuente before any control
        ' reads them.
        Dim PanelPosX As Integer = -1
        Dim PanelPosY As Integer = -1
        Dim ControlPosX As Integer = -1
        Dim ControlIncrY As Integer = -1
        Dim ControlIncrX As Integer = -1
        Dim ControlHeight As Integer = -1
        Dim ControlDistanciaATitulo As Integer = -1
        Dim ControlEnabled As Boolean = False
        Dim ControlWidth As Integer

        ' Column width shared by every control. Two columns plus one ControlPosX gap make the
        ' content width used by the selector, the full-width rows and the panels.
        ControlWidth = 210

        'Panel con margen izquierdo y derecho
        PanelPosY = PantallaBackgroundPaint.CabeceraLineaTope() + SchemaFuente.PantallaBorde + SchemaFuente.CamposTitulosFuenteTamano
        ' The same border is reused as a margin. It is doubled for the left edge of the selector,
        ' panels and settings combos, added once as right padding to each panel, and multiplied by
        ' four in the form width.
        PanelPosX = SchemaFuente.PantallaBorde

        'Margenes y controles
        ControlPosX = SchemaFuente.PantallaControlesIncrHorz
        ControlIncrY = SchemaFuente.CampoIncrementoVerticalConCabecera
        ControlIncrX = SchemaFuente.CampoIncrementoVerticalSinCabecera
        ControlHeight = SchemaFuente.BotoneHeight
        ControlDistanciaATitulo = SchemaFuente.CampoDistanciaATitulo
        ' One flag enables every control below, so switching it would enable or disable all the
        ' filters together.
        ControlEnabled = True

        'Opciones
        With cboReportesTesoreria
            ' The selector is the only control on the PanelPosY line. Panels start lower, so their
            ' first row lands one ControlIncrY below the selector.
            .Top = PanelPosY
            .Left = PanelPosX * 2
            ' Spans both columns so its right edge matches the panels' content.
            .Width = ControlWidth * 2 + ControlPosX
            .Enabled = ControlEnabled
        End With

        'Valores
        'Previsión de cobros
        With dtpPrevisionCobrosFechaInicial
            ' Panel children use panel-relative coordinates. Row 0 starts ControlDistanciaATitulo
            ' from the panel top, and row n adds ControlIncrY*n.
            .Top = ControlDistanciaATitulo
            .Left = 0
            .Width = ControlWidth
            .Enabled = ControlEnabled
        End With
        With dtpPrevisionCobrosFechaUltimo
            .Top = ControlDistanciaATitulo
            ' The right column is computed from the left control's Left and Width, so widening the
            ' left control pushes this one right as well.
            .Left = dtpPrevisionCobrosFechaInicial.Left + dtpPrevisionCobrosFechaInicial.Width + ControlPosX
            .Width = ControlWidth
            .Enabled = ControlEnabled
        End With
        With cbcPrevisionCobrosClientes
            ' Full-width row 1: two columns plus the gap.
            .Top = ControlDistanciaATitulo + ControlIncrY
            .Left = 0
            .Width = ControlWidth * 2 + ControlPosX
            .Enabled = ControlEnabled
        End With
        With cbcPrevisionCobrosEntidadTipo
            ' Row 2 pairs the entity-type control with the entity control to its right.
            .Top = ControlDistanciaATitulo + ControlIncrY * 2
            .Left = 0
            .Width = ControlWidth
            .Enabled = ControlEnabled
        End With
        With cbcPrevisionCobrosEntidad
            .Top = ControlDistanciaATitulo + ControlIncrY * 2
            .Left = cbcPrevisionCobrosEntidadTipo.Left + cbcPrevisionCobrosEntidadTipo.Width + ControlPosX
            .Width = ControlWidth
            .Enabled = ControlEnabled
        End With
        With cbcPrevisionCobrosEstatus
            ' Row 3 is the last row in this panel, and its right-hand control sets the panel
            ' height.
            .Top = ControlDistanciaATitulo + ControlIncrY * 3
            .Left = 0
            .Width = ControlWidth
            .Enabled = ControlEnabled
        End With
        With cboPrevisionCobrosIncluyeSumarioEntidades
            .Top = ControlDistanciaATitulo + ControlIncrY * 3
            .Left = cbcPrevisionCobrosEstatus.Left + cbcPrevisionCobrosEstatus.Width + ControlPosX
            .Width = ControlWidth
            .Enabled = ControlEnabled
        End With
        With panPrevisionCobros
            ' The panel top is offset by ControlIncrY minus ControlDistanciaATitulo, and each
            ' child adds ControlDistanciaATitulo back. With ControlIncrY 50 and distance 20, the
            ' panel starts at PanelPosY+30 and row 0 lands at PanelPosY+50 on the form, one row
            ' under the selector.
            .Top = PanelPosY + (ControlIncrY - ControlDistanciaATitulo)
            .Left = PanelPosX * 2
            ' Content width plus one PanelPosX of right padding.
            .Width = ControlWidth * 2 + ControlPosX + PanelPosX
            ' Height is the bottom edge of the last-row control, so there is no bottom padding.
            ' The control's own Height is never set here, so its current value is used.
            .Height = cboPrevisionCobrosIncluyeSumarioEntidades.Top + cboPrevisionCobrosIncluyeSumarioEntidades.Height


            ' Every filter panel stays hidden at the end of this method.
            .Visible = False
        End With
        'Previsión de pagos
        With dtpPrevisionPagosFechaInicial
            ' The payments panel repeats the collections layout row for row, with suppliers in
            ' place of clients on row 1.
            .Top = ControlDistanciaATitulo
            .Left = 0
            .Width = ControlWidth
            .Enabled = ControlEnabled
        End With
        With dtpPrevisionPagosFechaUltimo
            .Top = ControlDistanciaATitulo
            .Left = dtpPrevisionPagosFechaInicial.Left + dtpPrevisionPagosFechaInicial.Width + ControlPosX
            .Width = ControlWidth
            .Enabled = ControlEnabled
        End With
        With cbcPrevisionPagosProveedores
            .Top = ControlDistanciaATitulo + ControlIncrY
            .Left = 0
            .Width = ControlWidth * 2 + ControlPosX
            .Enabled = ControlEnabled
        End With
        With cbcPrevisionPagosEntidadTipo
            .Top = ControlDistanciaATitulo + ControlIncrY * 2
            .Left = 0
            .Width = ControlWidth
            .Enabled = ControlEnabled
        End With
        With cbcPrevisionPagosEntidad
            .Top = ControlDistanciaATitulo + ControlIncrY * 2
            .Left = cbcPrevisionPagosEntidadTipo.Left + cbcPrevisionPagosEntidadTipo.Width + ControlPosX
            .Width = ControlWidth
            .Enabled = ControlEnabled
        End With
        With cbcPrevisionPagosEstatus
            .Top = ControlDistanciaATitulo + ControlIncrY * 3
            .Left = 0
            .Width = ControlWidth
            .Enabled = ControlEnabled
        End With
        With cboPrevisionPagosIncluyeSumarioEntidades
            .Top = ControlDistanciaATitulo + ControlIncrY * 3
            .Left = cbcPrevisionPagosEstatus.Left + cbcPrevisionPagosEstatus.Width + ControlPosX
            .Width = ControlWidth
            .Enabled = ControlEnabled
        End With
        With panPrevisionPagos
            ' Same top, left and width as the other panels, so they all occupy one place on the
            ' form.
            .Top = PanelPosY + (ControlIncrY - ControlDistanciaATitulo)
            .Left = PanelPosX * 2
            .Width = ControlWidth * 2 + ControlPosX + PanelPosX
            .Height = cboPrevisionPagosIncluyeSumarioEntidades.Top + cboPrevisionPagosIncluyeSumarioEntidades.Height


            .Visible = False
        End With
        'Movimientos de tesorería
        With dtpMovimientosTesoreriaFechaInicial
            ' Five rows: dates, clients, suppliers, entity type with entity, and status with the
            ' summary option on row 4.
            .Top = ControlDistanciaATitulo
            .Left = 0
            .Width = ControlWidth
            .Enabled = ControlEnabled
        End With
        With dtpMovimientosTesoreriaFechaUltimo
            .Top = ControlDistanciaATitulo
            .Left = dtpMovimientosTesoreriaFechaInicial.Left + dtpMovimientosTesoreriaFechaInicial.Width + ControlPosX
            .Width = ControlWidth
            .Enabled = ControlEnabled
        End With
        With cbcMovimientosTesoreriaClientes
            .Top = ControlDistanciaATitulo + ControlIncrY
            .Left = 0
            .Width = ControlWidth * 2 + ControlPosX
            .Enabled = ControlEnabled
        End With
        With cbcMovimientosTesoreriaProveedores
            .Top = ControlDistanciaATitulo + ControlIncrY * 2
            .Left = 0
            .Width = ControlWidth * 2 + ControlPosX
            .Enabled = ControlEnabled
        End With
        With cbcMovimientosTesoreriaEntidadTipo
            .Top = ControlDistanciaATitulo + ControlIncrY * 3
            .Left = 0
            .Width = ControlWidth
            .Enabled = ControlEnabled
        End With
        With cbcMovimientosTesoreriaEntidad
            ' Row 3 pairs the entity type with the entity.
            .Top = ControlDistanciaATitulo + ControlIncrY * 3
            .Left = cbcMovimientosTesoreriaEntidadTipo.Left + cbcMovimientosTesoreriaEntidadTipo.Width + ControlPosX
            .Width = ControlWidth
            .Enabled = ControlEnabled
        End With
        With cbcMovimientosTesoreriaEstatus
            .Top = ControlDistanciaATitulo + ControlIncrY * 4
            .Left = 0
            .Width = ControlWidth
            .Enabled = ControlEnabled
        End With
        With cboMovimientosTesoreriaIncluyeSumarioEntidades
            .Top = ControlDistanciaATitulo + ControlIncrY * 4
            .Left = cbcMovimientosTesoreriaEstatus.Left + cbcMovimientosTesoreriaEstatus.Width + ControlPosX
            .Width = ControlWidth
            .Enabled = ControlEnabled
        End With
        With panMovimientosTesoreria
            .Top = PanelPosY + (ControlIncrY - ControlDistanciaATitulo)
            .Left = PanelPosX * 2
            .Width = ControlWidth * 2 + ControlPosX + PanelPosX
            ' The panel is one row taller than the collections panel because its last row is row
            ' 4.
            .Height = cboMovimientosTesoreriaIncluyeSumarioEntidades.Top + cboMovimientosTesoreriaIncluyeSumarioEntidades.Height


            .Visible = False
        End With
        'Previsiones de tesorería
        With cboPrevisionesTesoreriaPeriodo
            ' No date range here: the period combo takes the full width of row 0.
            .Top = ControlDistanciaATitulo
            .Left = 0
            .Width = ControlWidth * 2 + ControlPosX
            .Enabled = ControlEnabled
        End With
        With cboPrevisionesTesoreriaVistaTipo
            .Top = ControlDistanciaATitulo + ControlIncrY
            .Left = 0
            .Width = ControlWidth
            .Enabled = ControlEnabled
        End With
        With cboPrevisionesTesoreriaIncluyeSumarioEntidades
            ' Row 1 holds the view type with the summary option to its right, and row 2 holds only
            ' the chart option in the left column.
            .Top = ControlDistanciaATitulo + ControlIncrY
            .Left = cboPrevisionesTesoreriaVistaTipo.Left + cboPrevisionesTesoreriaVistaTipo.Width + ControlPosX
            .Width = ControlWidth
            .Enabled = ControlEnabled
        End With
        With cboPrevisionesTesoreriaIncluyeChart
            .Top = ControlDistanciaATitulo + ControlIncrY * 2
            .Left = 0
            .Width = ControlWidth
            .Enabled = ControlEnabled
        End With
        With panPrevisionesTesoreria
            .Top = PanelPosY + (ControlIncrY - ControlDistanciaATitulo)
            .Left = PanelPosX * 2
            .Width = ControlWidth * 2 + ControlPosX + PanelPosX
            ' Sized from the chart option, which sits in the last row of three.
            .Height = cboPrevisionesTesoreriaIncluyeChart.Top + cboPrevisionesTesoreriaIncluyeChart.Height


            .Visible = False
        End With
        'Incrementos y decrementos de tesorería
        With dtpTransferenciaIncrementoDecrementoFechaInicial
            ' Three rows: dates, entity type with entity, and entry type with the summary option.
            .Top = ControlDistanciaATitulo
            .Left = 0
            .Width = ControlWidth
            .Enabled = ControlEnabled
        End With
        With dtpTransferenciaIncrementoDecrementoFechaUltimo
            .Top = ControlDistanciaATitulo
            .Left = dtpTransferenciaIncrementoDecrementoFechaInicial.Left + dtpTransferenciaIncrementoDecrementoFechaInicial.Width + ControlPosX
            .Width = ControlWidth
            .Enabled = ControlEnabled
        End With
        With cbcTransferenciaIncrementoDecrementoEntidadTipo
            .Top = ControlDistanciaATitulo + ControlIncrY
            .Left = 0
            .Width = ControlWidth
            .Enabled = ControlEnabled
        End With
        With cbcTransferenciaIncrementoDecrementoEntidad
            .Top = ControlDistanciaATitulo + ControlIncrY
            .Left = cbcTransferenciaIncrementoDecrementoEntidadTipo.Left + cbcTransferenciaIncrementoDecrementoEntidadTipo.Width + ControlPosX
            .Width = ControlWidth
            .Enabled = ControlEnabled
        End With
        With cbcTransferenciaIncrementoDecrementApunteTipo
            .Top = ControlDistanciaATitulo + ControlIncrY * 2
            .Left = 0
            .Width = ControlWidth
            .Enabled = ControlEnabled
        End With
        With cboTransferenciaIncrementoDecrementIncluyeSumarioEntidades
            .Top = ControlDistanciaATitulo + ControlIncrY * 2
            .Left = cbcTransferenciaIncrementoDecrementApunteTipo.Left + cbcTransferenciaIncrementoDecrementApunteTipo.Width + ControlPosX
            .Width = ControlWidth
            .Enabled = ControlEnabled
        End With
        With panTransferenciaIncrementoDecremento
            .Top = PanelPosY + (ControlIncrY - ControlDistanciaATitulo)
            .Left = PanelPosX * 2
            .Width = ControlWidth * 2 + ControlPosX + PanelPosX
            ' The last row is row 2, so this panel is shorter than the five-row panels.
            .Height = cboTransferenciaIncrementoDecrementIncluyeSumarioEntidades.Top + cboTransferenciaIncrementoDecrementIncluyeSumarioEntidades.Height


            .Visible = False
        End With
        'Apuntes rechazados
        With dtpApuntesRechazadosFechaInicial
            ' Same five-row pattern as treasury movements, but row 4 holds the entry type instead
            ' of status.
            .Top = ControlDistanciaATitulo
            .Left = 0
            .Width = ControlWidth
            .Enabled = ControlEnabled
        End With
        With dtpApuntesRechazadosFechaUltimo
            .Top = ControlDistanciaATitulo
            .Left = dtpApuntesRechazadosFechaInicial.Left + dtpApuntesRechazadosFechaInicial.Width + ControlPosX
            .Width = ControlWidth
            .Enabled = ControlEnabled
        End With
        With cbcApuntesRechazadosClientes
            .Top = ControlDistanciaATitulo + ControlIncrY
            .Left = 0
            .Width = ControlWidth * 2 + ControlPosX
            .Enabled = ControlEnabled
        End With
        With cbcApuntesRechazadosProveedores
            .Top = ControlDistanciaATitulo + ControlIncrY * 2
            .Left = 0
            .Width = ControlWidth * 2 + ControlPosX
            .Enabled = ControlEnabled
        End With
        With cbcApuntesRechazadosEntidadTipo
            .Top = ControlDistanciaATitulo + ControlIncrY * 3
            .Left = 0
            .Width = ControlWidth
            .Enabled = ControlEnabled
        End With
        With cbcApuntesRechazadosEntidad
            .Top = ControlDistanciaATitulo + ControlIncrY * 3
            .Left = cbcApuntesRechazadosEntidadTipo.Left + cbcApuntesRechazadosEntidadTipo.Width + ControlPosX
            .Width = ControlWidth
            .Enabled = ControlEnabled
        End With
        With cbcApuntesRechazadosApunteTipo
            .Top = ControlDistanciaATitulo + ControlIncrY * 4
            .Left = 0
            .Width = ControlWidth
            .Enabled = ControlEnabled
        End With
        With cboApuntesRechazadosIncluyeSumarioEntidades
            .Top = ControlDistanciaATitulo + ControlIncrY * 4
            .Left = cbcApuntesRechazadosApunteTipo.Left + cbcApuntesRechazadosApunteTipo.Width + ControlPosX
            .Width = ControlWidth
            .Enabled = ControlEnabled
        End With
        With panApuntesRechazados
            .Top = PanelPosY + (ControlIncrY - ControlDistanciaATitulo)
            .Left = PanelPosX * 2
            .Width = ControlWidth * 2 + ControlPosX + PanelPosX
            ' Sized from the summary option on row 4.
            .Height = cboApuntesRechazadosIncluyeSumarioEntidades.Top + cboApuntesRechazadosIncluyeSumarioEntidades.Height


            .Visible = False
        End With
        'Entidades sumarial
        With cboEntidadesSumarialPeriodo
            ' Row 0 is the full-width period combo.
            .Top = ControlDistanciaATitulo
            .Left = 0
            .Width = ControlWidth * 2 + ControlPosX
            .Enabled = ControlEnabled
        End With
        With dtpEntidadesSumarialFechaInicial
            ' The date pickers are placed on row 1 but hidden, and the clients control also uses
            ' row 1 at full width, so the pickers and clients share that space.
            .Top = ControlDistanciaATitulo + ControlIncrY
            .Left = 0
            .Width = ControlWidth
            .Enabled = ControlEnabled
            .Visible = False
        End With
        With dtpEntidadesSumarialFechaUltimo
            .Top = ControlDistanciaATitulo + ControlIncrY
            .Left = dtpEntidadesSumarialFechaInicial.Left + dtpEntidadesSumarialFechaInicial.Width + ControlPosX
            .Width = ControlWidth
            .Enabled = ControlEnabled
            .Visible = False
        End With
        With cbcEntidadesSumarialClientes
            ' Full-width clients control on row 1, under the period combo.
            .Top = ControlDistanciaATitulo + ControlIncrY
            .Left = 0
            .Width = ControlWidth * 2 + ControlPosX
            .Enabled = ControlEnabled
        End With
        With cbcEntidadesSumarialProveedores
            .Top = ControlDistanciaATitulo + ControlIncrY * 2
            .Left = 0
            .Width = ControlWidth * 2 + ControlPosX
            .Enabled = ControlEnabled
        End With
        With cbcEntidadesSumarialEntidadTipo
            .Top = ControlDistanciaATitulo + ControlIncrY * 3
            .Left = 0
            .Width = ControlWidth
            .Enabled = ControlEnabled
        End With
        With cbcEntidadesSumarialEntidad
            .Top = ControlDistanciaATitulo + ControlIncrY * 3
            .Left = cbcEntidadesSumarialEntidadTipo.Left + cbcEntidadesSumarialEntidadTipo.Width + ControlPosX
            .Width = ControlWidth
            .Enabled = ControlEnabled
        End With
        With panEntidadesSumarial
            .Top = PanelPosY + (ControlIncrY - ControlDistanciaATitulo)
            .Left = PanelPosX * 2
            .Width = ControlWidth * 2 + ControlPosX + PanelPosX
            ' Sized from the entity control on row 3. The hidden date pickers on row 1 do not
            ' affect the height.
            .Height = cbcEntidadesSumarialEntidad.Top + cbcEntidadesSumarialEntidad.Height


            .Visible = False
        End With
        'Entidades detallado
        With cboEntidadesDetalladoPeriodo
            ' Same layout as the summary entities panel, plus a fifth row for view type and chart
            ' option.
            .Top = ControlDistanciaATitulo
            .Left = 0
            .Width = ControlWidth * 2 + ControlPosX
            .Enabled = ControlEnabled
        End With
        With dtpEntidadesDetalladoFechaInicial
            ' Hidden like the summary panel's pickers, sharing row 1 with the full-width clients
            ' control.
            .Top = ControlDistanciaATitulo + ControlIncrY
            .Left = 0
            .Width = ControlWidth
            .Enabled = ControlEnabled
            .Visible = False
        End With
        With dtpEntidadesDetalladoFechaUltimo
            .Visible = False
            .Top = ControlDistanciaATitulo + ControlIncrY
            .Left = dtpEntidadesDetalladoFechaInicial.Left + dtpEntidadesDetalladoFechaInicial.Width + ControlPosX
            .Width = ControlWidth
            .Enabled = ControlEnabled
            .Visible = False
        End With
        With cbcEntidadesDetalladoClientes
            .Top = ControlDistanciaATitulo + ControlIncrY
            .Left = 0
            .Width = ControlWidth * 2 + ControlPosX
            .Enabled = ControlEnabled
        End With
        With cbcEntidadesDetalladoProveedores
            .Top = ControlDistanciaATitulo + ControlIncrY * 2
            .Left = 0
            .Width = ControlWidth * 2 + ControlPosX
            .Enabled = ControlEnabled
        End With
        With cbcEntidadesDetalladoEntidadTipo
            .Top = ControlDistanciaATitulo + ControlIncrY * 3
            .Left = 0
            .Width = ControlWidth
            .Enabled = ControlEnabled
        End With
        With cbcEntidadesDetalladoEntidad
            .Top = ControlDistanciaATitulo + ControlIncrY * 3
            .Left = cbcEntidadesDetalladoEntidadTipo.Left + cbcEntidadesDetalladoEntidadTipo.Width + ControlPosX
            .Width = ControlWidth
            .Enabled = ControlEnabled
        End With
        With cboEntidadesDetalladoVistaTipo
            ' Row 4 holds the view type, with the chart option to its right.
            .Top = ControlDistanciaATitulo + ControlIncrY * 4
            .Left = 0
            .Width = ControlWidth
            .Enabled = ControlEnabled
        End With
        With cboEntidadesDetalladoIncluyeChart
            .Top = ControlDistanciaATitulo + ControlIncrY * 4
            .Left = cboEntidadesDetalladoVistaTipo.Left + cboEntidadesDetalladoVistaTipo.Width + ControlPosX
            .Width = ControlWidth
            .Enabled = ControlEnabled
        End With
        With panEntidadesDetallado
            .Top = PanelPosY + (ControlIncrY - ControlDistanciaATitulo)
            .Left = PanelPosX * 2
            .Width = ControlWidth * 2 + ControlPosX + PanelPosX
            ' Sized from the chart option on row 4.
            .Height = cboEntidadesDetalladoIncluyeChart.Top + cboEntidadesDetalladoIncluyeChart.Height


            .Visible = False
        End With

        'Configuración del reporte / infome
        With cboOrientacion
            ' Settings combos use form coordinates: three ControlIncrY rows below PanelPosY, with
            ' the same doubled-border left edge as the panels, whichever panel is shown.
            .Top = PanelPosY + ControlIncrY * 3
            .Left = PanelPosX * 2
            .Width = ControlWidth
            .Enabled = ControlEnabled
        End With
        With cboColoresNegativos
            ' Shares the orientation combo's row, placed in the right column after a ControlPosX
            ' gap.
            .Top = cboOrientacion.Top
            .Left = cboOrientacion.Left + cboOrientacion.Width + ControlPosX
            .Width = ControlWidth
            .Enabled = ControlEnabled
        End With

        ' Two borders on each side plus content width. With PanelPosX 10 and ControlPosX 10 the
        ' form is 40+420+10 = 470 wide, and a panel starting at 20 that is 440 wide ends at 460,
        ' leaving one border of space on the right.
        Me.Width = PanelPosX * 4 + ControlWidth * 2 + ControlPosX * 1
        ' Height runs to the bottom of the settings row, then adds one ControlHeight and three
        ' borders of space below it.
        Me.Height = cboColoresNegativos.Top + cboColoresNegativos.Height + ControlHeight + PanelPosX * 3
    End Sub
#End Region
End Class
