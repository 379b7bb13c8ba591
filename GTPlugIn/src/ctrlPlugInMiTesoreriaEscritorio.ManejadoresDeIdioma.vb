' Puts the current language's text on the treasury desktop control. LlevarTexto fetches every
' string with TomarTexto by its numeric id. It writes those strings into the header captions and
' tooltips of five grids (_grdMensual, _grdSemanal, _grdDia, _grdTesoreriaDiaria and
' _grdTesoreriaDiariaTotal), and into the labels of each grid's column selector. It also sets the
' scroll-bar help controls, the view title, the button tooltips, the period label and the
' calendar. It keeps no state of its own but reads _actualVista, _dtActualSelecionadaDia, the top
' bar's IsMinimized flag, the current period and the selected company when it is called, so the
' text it writes matches those values at that moment. Each grid must already have its columns in
' band 0 under the COL* key fields, because every header is reached through Columns(key).
#Region "Imports"

Imports DorraVik
Imports MimeNix

Imports System.Drawing
Imports System.Windows.Forms

Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinToolbars

Imports AlroVio.SistemaPreferencias
Imports GTAyudaDeIconos

Imports MitaVo.SoporteDeIdiomas

Imports QuameDor.PatronValidacion
Imports RalvoNia.TipoDatoInfo

#End Region

Partial Public Class ctrlPlugInMiTesoreriaEscritorio
    Inherits GTPlugIn.ctrlPlugInBase

#Region "Manejadores de idioma "

    ' Todo el lenguaje perteneciente a este contro.

    Private Sub LlevarTexto(ByVal bLlevarTextoGrids As Boolean)

        '------------------------------------------------------------------------------------------
        ' Grid mensual

        'fuente
        'NombreMes Nombre del mes
        'Banco Total Salidas Liquidez Moneda principal
        'Caja Total Salidas Liquidez Moneda reportar principal
        'Cobros mensuales Total de Entradas 
        'Pagos Mensuales Total de Salidas
        'Total Mensual Importe Resultante de totalizar el Cobro y el Pago Mensual para un mismo mes.
        'Remanente 

        Me.HeaderName = TomarTexto(4200)

        ' Only band 0 of each grid is touched. Every column gets a short caption and a separate
        ' tooltip, each taken from its own text id.
        Me._grdMensual.DisplayLayout.Bands(0).Columns(Me.COLME_NombreMes).Header.Caption = TomarTexto(36401)
        Me._grdMensual.DisplayLayout.Bands(0).Columns(Me.COLME_NombreMes).Header.ToolTipText = TomarTexto(37407)

        ' Banco and Caja use the same caption ids (10014, 10015) and tooltip ids (37423, 37424) in
        ' every grid in this method, so changing one of those texts changes all four grids that
        ' show them.
        Me._grdMensual.DisplayLayout.Bands(0).Columns(Me.COLME_Banco).Header.Caption = TomarTexto(10014)
        Me._grdMensual.DisplayLayout.Bands(0).Columns(Me.COLME_Banco).Header.ToolTipText = TomarTexto(37423)

        Me._grdMensual.DisplayLayout.Bands(0).Columns(Me.COLME_Caja).Header.Caption = TomarTexto(10015)
        Me._grdMensual.DisplayLayout.Bands(0).Columns(Me.COLME_Caja).Header.ToolTipText = TomarTexto(37424)

        ' Cobros and Pagos share caption ids 12002 and 12001 across all grids. Their tooltip ids
        ' differ per grid: 37408/37409 here, 37413/37414 weekly, and 37418/37419 daily and in the
        ' totals grid.
        Me._grdMensual.DisplayLayout.Bands(0).Columns(Me.COLME_CobrosMensuales).Header.Caption = TomarTexto(12002)
        Me._grdMensual.DisplayLayout.Bands(0).Columns(Me.COLME_CobrosMensuales).Header.ToolTipText = TomarTexto(37408)

        Me._grdMensual.DisplayLayout.Bands(0).Columns(Me.COLME_PagoMensuales).Header.Caption = TomarTexto(12001)
        Me._grdMensual.DisplayLayout.Bands(0).Columns(Me.COLME_PagoMensuales).Header.ToolTipText = TomarTexto(37409)

        ' Total and Remanente follow the same rule: captions 12029 and 12030 everywhere, tooltips
        ' 37410/37411 only for the monthly grid.
        Me._grdMensual.DisplayLayout.Bands(0).Columns(Me.COLME_TotalMensual).Header.Caption = TomarTexto(12029)
        Me._grdMensual.DisplayLayout.Bands(0).Columns(Me.COLME_TotalMensual).Header.ToolTipText = TomarTexto(37410)

        Me._grdMensual.DisplayLayout.Bands(0).Columns(Me.COLME_Remanente).Header.Caption = TomarTexto(12030)
        Me._grdMensual.DisplayLayout.Bands(0).Columns(Me.COLME_Remanente).Header.ToolTipText = TomarTexto(37411)

        ' The notification column shows no header text, only the shared tooltip 37400. Its
        ' readable name is given solely to the column selector, as id 36403.
        Me._grdMensual.DisplayLayout.Bands(0).Columns(Me.COLME_Notificacion).Header.Caption = String.Empty
        Me._grdMensual.DisplayLayout.Bands(0).Columns(Me.COLME_Notificacion).Header.ToolTipText = TomarTexto(37400)

        ' Selector de columnas
        With Me._selectorColumnaMensual
            ' The selector labels are keyed by the same column fields and reuse the header caption
            ' ids, so the selector and the header read alike. The month-name column gets no
            ' selector label here.
            .LlevatTexto(Me.COLME_Banco, TomarTexto(10014))
            .LlevatTexto(Me.COLME_Caja, TomarTexto(10015))
            .LlevatTexto(Me.COLME_CobrosMensuales, TomarTexto(12002))
            .LlevatTexto(Me.COLME_PagoMensuales, TomarTexto(12001))
            .LlevatTexto(Me.COLME_TotalMensual, TomarTexto(12029))
            .LlevatTexto(Me.COLME_Remanente, TomarTexto(12030))
            ' The selector needs a name for this column because its header caption is left blank
            ' above.
            .LlevatTexto(Me.COLME_Notificacion, TomarTexto(36403)) ' Notificación
        End With

        '------------------------------------------------------------------------------------------
        ' Grid semanal

        'fuente
        'NroSemana Número de la semana del año
        'Banco Total Salidas Liquidez Moneda principal
        'Caja Total Salidas Liquidez Moneda reportar principal
        '----()---- Total de Entradas de la semana
        'Cobro Semanales Pagos Semanales Total semanal: Importe Resultante de totalizar el 'Cobro y el Pago Semanal para una misma semana.
        'Remanente 

        Me._grdSemanal.DisplayLayout.Bands(0).Columns(Me.COLSE_NroSemana).Header.Caption = TomarTexto(36400)
        ' The weekly grid repeats the monthly pattern with the COLSE_ keys. Only the first
        ' column's texts and the tooltip ids of the value columns differ.
        Me._grdSemanal.DisplayLayout.Bands(0).Columns(Me.COLSE_NroSemana).Header.ToolTipText = TomarTexto(37412)

        Me._grdSemanal.DisplayLayout.Bands(0).Columns(Me.COLSE_Banco).Header.Caption = TomarTexto(10014)
        Me._grdSemanal.DisplayLayout.Bands(0).Columns(Me.COLSE_Banco).Header.ToolTipText = TomarTexto(37423)

        Me._grdSemanal.DisplayLayout.Bands(0).Columns(Me.COLSE_Caja).Header.Caption = TomarTexto(10015)
        Me._grdSemanal.DisplayLayout.Bands(0).Columns(Me.COLSE_Caja).Header.ToolTipText = TomarTexto(37424)

        Me._grdSemanal.DisplayLayout.Bands(0).Columns(Me.COLSE_CobrosSemanales).Header.Caption = TomarTexto(12002)
        ' Weekly tooltips run from 37413 to 37416, one per value column, between the monthly set
        ' (37408–37411) and the daily set (37418–37421).
        Me._grdSemanal.DisplayLayout.Bands(0).Columns(Me.COLSE_CobrosSemanales).Header.ToolTipText = TomarTexto(37413)

        Me._grdSemanal.DisplayLayout.Bands(0).Columns(Me.COLSE_PagoSemanales).Header.Caption = TomarTexto(12001)
        Me._grdSemanal.DisplayLayout.Bands(0).Columns(Me.COLSE_PagoSemanales).Header.ToolTipText = TomarTexto(37414)

        Me._grdSemanal.DisplayLayout.Bands(0).Columns(Me.COLSE_TotalSemanal).Header.Caption = TomarTexto(12029)
        Me._grdSemanal.DisplayLayout.Bands(0).Columns(Me.COLSE_TotalSemanal).Header.ToolTipText = TomarTexto(37415)

        Me._grdSemanal.DisplayLayout.Bands(0).Columns(Me.COLSE_Remanente).Header.Caption = TomarTexto(12030)
        Me._grdSemanal.DisplayLayout.Bands(0).Columns(Me.COLSE_Remanente).Header.ToolTipText = TomarTexto(37416)

        Me._grdSemanal.DisplayLayout.Bands(0).Columns(Me.COLSE_Notificacion).Header.Caption = String.Empty
        ' This uses the same blank caption and shared tooltip 37400 as the monthly notification
        ' column.
        Me._grdSemanal.DisplayLayout.Bands(0).Columns(Me.COLSE_Notificacion).Header.ToolTipText = TomarTexto(37400)

        ' Selector de columnas
        With Me._selectorColumnaSemanal
            ' These are the same label ids as the monthly selector, so both selectors show
            ' identical names for matching columns.
            .LlevatTexto(Me.COLSE_Banco, TomarTexto(10014))
            .LlevatTexto(Me.COLSE_Caja, TomarTexto(10015))
            .LlevatTexto(Me.COLSE_CobrosSemanales, TomarTexto(12002))
            .LlevatTexto(Me.COLSE_PagoSemanales, TomarTexto(12001))
            .LlevatTexto(Me.COLSE_TotalSemanal, TomarTexto(12029))
            .LlevatTexto(Me.COLSE_Remanente, TomarTexto(12030))
            .LlevatTexto(Me.COLSE_Notificacion, TomarTexto(36403)) ' Notificación
        End With

        '------------------------------------------------------------------------------------------
        ' Grid día
        'fuente
        'Nombre del día    Nombre del día de la semana
        'Banco Total Salidas Liquidez Moneda principal
        'Caja Total Salidas Liquidez Moneda reportar principal
        '----()---- Totaliza las Entradas liquidez del Día
        ' Cobro Diario Pago Diario Total Diario: Incluye el totalizado de Pagos y Cobros diarios., 
        ' Remanente 

        Me._grdDia.DisplayLayout.Bands(0).Columns(Me.COLDI_NombreDia).Header.Caption = TomarTexto(36402)
        ' The daily grid follows the same layout with the COLDI_ keys. Its first column is the day
        ' name rather than a month or week number.
        Me._grdDia.DisplayLayout.Bands(0).Columns(Me.COLDI_NombreDia).Header.ToolTipText = TomarTexto(37417)

        Me._grdDia.DisplayLayout.Bands(0).Columns(Me.COLDI_Banco).Header.Caption = TomarTexto(10014)
        Me._grdDia.DisplayLayout.Bands(0).Columns(Me.COLDI_Banco).Header.ToolTipText = TomarTexto(37423)

        Me._grdDia.DisplayLayout.Bands(0).Columns(Me.COLDI_Caja).Header.Caption = TomarTexto(10015)
        Me._grdDia.DisplayLayout.Bands(0).Columns(Me.COLDI_Caja).Header.ToolTipText = TomarTexto(37424)

        Me._grdDia.DisplayLayout.Bands(0).Columns(Me.COLDI_CobrosDiarios).Header.Caption = TomarTexto(12002)
        ' The daily tooltip ids 37418–37421 are reused unchanged by the totals grid further down.
        Me._grdDia.DisplayLayout.Bands(0).Columns(Me.COLDI_CobrosDiarios).Header.ToolTipText = TomarTexto(37418)

        Me._grdDia.DisplayLayout.Bands(0).Columns(Me.COLDI_PagosDiarios).Header.Caption = TomarTexto(12001)
        Me._grdDia.DisplayLayout.Bands(0).Columns(Me.COLDI_PagosDiarios).Header.ToolTipText = TomarTexto(37419)

        Me._grdDia.DisplayLayout.Bands(0).Columns(Me.COLDI_TotalDiario).Header.Caption = TomarTexto(12029)
        Me._grdDia.DisplayLayout.Bands(0).Columns(Me.COLDI_TotalDiario).Header.ToolTipText = TomarTexto(37420)

        Me._grdDia.DisplayLayout.Bands(0).Columns(Me.COLDI_Remanente).Header.Caption = TomarTexto(12030)
        Me._grdDia.DisplayLayout.Bands(0).Columns(Me.COLDI_Remanente).Header.ToolTipText = TomarTexto(37421)

        Me._grdDia.DisplayLayout.Bands(0).Columns(Me.COLDI_Notificacion).Header.Caption = String.Empty
        ' The notification column is handled as in the other period grids: no caption, tooltip
        ' 37400.
        Me._grdDia.DisplayLayout.Bands(0).Columns(Me.COLDI_Notificacion).Header.ToolTipText = TomarTexto(37400)

        ' Selector de columnas
        With Me._selectorColumnaDia
            ' The daily selector repeats the monthly and weekly label ids, keyed by the COLDI_
            ' fields.
            .LlevatTexto(Me.COLDI_Banco, TomarTexto(10014))
            .LlevatTexto(Me.COLDI_Caja, TomarTexto(10015))
            .LlevatTexto(Me.COLDI_CobrosDiarios, TomarTexto(12002))
            .LlevatTexto(Me.COLDI_PagosDiarios, TomarTexto(12001))
            .LlevatTexto(Me.COLDI_TotalDiario, TomarTexto(12029))
            .LlevatTexto(Me.COLDI_Remanente, TomarTexto(12030))
            .LlevatTexto(Me.COLDI_Notificacion, TomarTexto(36403)) ' Notificación
        End With

        '------------------------------------------------------------------------------------------
        ' Tesorería diaria
        'fuente
        'Tipo de Apunte Grado de Obligatoriedad del Apunte
        'Estatus Nivel del Apunte 
        'Saldo Muestra la existencia real en la fecha para la entidad 
        'Entidad Banco o Caja asociada al apunte 
        'Concepto Banco o Caja asociada al apunte 
        'Cliente/ Proveedor Sólo si Concepto es según Facturas Cliente/Proveedor del apunte
        'Nro. Factura Nro de la factura de Clientes, proveedores , Domiciliación o Nomina
        'Notas

        With Me._grdTesoreriaDiaria
            ' In the daily treasury grid, TipoApunte, Estatus and Entidad get blank captions and
            ' only a tooltip. The selector below gives each of them a readable name.
            .DisplayLayout.Bands(0).Columns(Me.COLTD_TipoApunte).Header.Caption = String.Empty
            .DisplayLayout.Bands(0).Columns(Me.COLTD_TipoApunte).Header.ToolTipText = TomarTexto(15018)
            .DisplayLayout.Bands(0).Columns(Me.COLTD_Estatus).Header.Caption = String.Empty
            .DisplayLayout.Bands(0).Columns(Me.COLTD_Estatus).Header.ToolTipText = TomarTexto(15001)
            ' Saldo's caption id 12026 is reused as its selector label, while its tooltip comes
            ' from the 15000-range ids used by this grid.
            .DisplayLayout.Bands(0).Columns(Me.COLTD_Saldo).Header.Caption = TomarTexto(12026)
            .DisplayLayout.Bands(0).Columns(Me.COLTD_Saldo).Header.ToolTipText = TomarTexto(15002)
            .DisplayLayout.Bands(0).Columns(Me.COLTD_Entidad).Header.Caption = String.Empty
            .DisplayLayout.Bands(0).Columns(Me.COLTD_Entidad).Header.ToolTipText = TomarTexto(15022)
            .DisplayLayout.Bands(0).Columns(Me.COLTD_Concepto).Header.Caption = TomarTexto(12024)
            .DisplayLayout.Bands(0).Columns(Me.COLTD_Concepto).Header.ToolTipText = TomarTexto(15000)
            ' Cliente/Proveedor uses 12021 for both caption and tooltip, so its tooltip just
            ' repeats the header.
            .DisplayLayout.Bands(0).Columns(Me.COLTD_ClienteProveedor).Header.Caption = TomarTexto(12021)
            .DisplayLayout.Bands(0).Columns(Me.COLTD_ClienteProveedor).Header.ToolTipText = TomarTexto(12021)
            .DisplayLayout.Bands(0).Columns(Me.COLTD_NroFactura).Header.Caption = TomarTexto(12027)
            .DisplayLayout.Bands(0).Columns(Me.COLTD_NroFactura).Header.ToolTipText = TomarTexto(15019)
            ' The notification column keeps the same blank caption and shared tooltip 37400 as in
            ' the period grids.
            .DisplayLayout.Bands(0).Columns(Me.COLTD_Notificacion).Header.Caption = String.Empty
            .DisplayLayout.Bands(0).Columns(Me.COLTD_Notificacion).Header.ToolTipText = TomarTexto(37400)
            .DisplayLayout.Bands(0).Columns(Me.COLTD_Notas).Header.Caption = TomarTexto(12014)
            .DisplayLayout.Bands(0).Columns(Me.COLTD_Notas).Header.ToolTipText = TomarTexto(15006)
        End With

        ' Selector de columnas
        With Me._selectorColumnaTesoreriaDiaria
            ' The blank-caption columns take selector names from ids (12023, 12018, 12025) that
            ' differ from their tooltip ids (15018, 15022, 15001). The other columns reuse their
            ' caption ids.
            .LlevatTexto(Me.COLTD_TipoApunte, TomarTexto(12023))
            .LlevatTexto(Me.COLTD_Entidad, TomarTexto(12018))
            .LlevatTexto(Me.COLTD_Estatus, TomarTexto(12025))
            .LlevatTexto(Me.COLTD_Concepto, TomarTexto(12024))
            .LlevatTexto(Me.COLTD_ClienteProveedor, TomarTexto(12021))
            .LlevatTexto(Me.COLTD_Saldo, TomarTexto(12026))
            .LlevatTexto(Me.COLTD_NroFactura, TomarTexto(12027))
            .LlevatTexto(Me.COLTD_Notificacion, TomarTexto(36403)) ' Notificación
            .LlevatTexto(Me.COLTD_Notas, TomarTexto(12014))
        End With

        ' Tesorería diaria total
        With Me._grdTesoreriaDiariaTotal

            ' The totals grid reuses the daily grid's caption and tooltip ids, so its headers read
            ' the same as _grdDia's. It has no notification column texts here.
            .DisplayLayout.Bands(0).Columns(Me.COLTDT_Banco).Header.Caption = TomarTexto(10014)
            .DisplayLayout.Bands(0).Columns(Me.COLTDT_Banco).Header.ToolTipText = TomarTexto(37423)
            .DisplayLayout.Bands(0).Columns(Me.COLTDT_Caja).Header.Caption = TomarTexto(10015)
            .DisplayLayout.Bands(0).Columns(Me.COLTDT_Caja).Header.ToolTipText = TomarTexto(37424)
            .DisplayLayout.Bands(0).Columns(Me.COLTDT_CobrosDiarios).Header.Caption = TomarTexto(12002)
            .DisplayLayout.Bands(0).Columns(Me.COLTDT_CobrosDiarios).Header.ToolTipText = TomarTexto(37418)
            .DisplayLayout.Bands(0).Columns(Me.COLTDT_PagosDiarios).Header.Caption = TomarTexto(12001)
            .DisplayLayout.Bands(0).Columns(Me.COLTDT_PagosDiarios).Header.ToolTipText = TomarTexto(37419)
            .DisplayLayout.Bands(0).Columns(Me.COLTDT_TotalDiario).Header.Caption = TomarTexto(12029)
            .DisplayLayout.Bands(0).Columns(Me.COLTDT_TotalDiario).Header.ToolTipText = TomarTexto(37420)
            ' Two spaces are appended to the Remanente caption only in this grid. The selector
            ' entry at the end of the next block gets the text without them, so the two differ by
            ' those trailing spaces.
            .DisplayLayout.Bands(0).Columns(Me.COLTDT_Remanente).Header.Caption = TomarTexto(12030) & "  "
            .DisplayLayout.Bands(0).Columns(Me.COLTDT_Remanente).Header.ToolTipText = TomarTexto(37421)

        End With

        ' The totals selector labels six columns, the same value columns and ids as the daily
        ' selector minus notification.
        With Me._selectorColumnaTesoreriaDiariaTotal
            .LlevatTexto(Me.COLTDT_Banco, TomarTexto(10014))
            .LlevatTexto(Me.COLTDT_Caja, TomarTexto(10015))
            .LlevatTexto(Me.COLTDT_CobrosDiarios, TomarTexto(12002))
            .LlevatTexto(Me.COLTDT_PagosDiarios, TomarTexto(12001))
            .LlevatTexto(Me.COLTDT_TotalDiario, TomarTexto(12029))
            .LlevatTexto(Me.COLTDT_Remanente, TomarTexto(12030))
        End With

        '------------------------------------------------------------------------------------------
        ' Asigna el texto a los controles de ayuda que corresponden a este control
        Me._grdDiaAyudaGridScrollBar.LlevarTexto()
        ' Each scroll-bar help control sets its own text. These four calls run whatever the value
        ' of bLlevarTextoGrids, and the totals grid has no such helper here.
        Me._grdMensualAyudaGridScrollBar.LlevarTexto()
        Me._grdSemanalAyudaGridScrollBar.LlevarTexto()
        Me._grdTesoreriaDiariaAyudaGridScrollBar.LlevarTexto()

        '------------------------------------------------------------------------------------------
        ' texto para los grids y para la ayuda
        If bLlevarTextoGrids Then Me.LlevarTextoGrids()

        '-------------------------------------------------------------------------------------------
        Select Case Me._actualVista
            ' The title depends on the view stored in _actualVista at call time. A value not
            ' listed in these four cases leaves the title text as it was.
            Case enCurrentNotebookView.TesoreriaDiaria
                ' Only this view puts a date in the title: text 36404, then " - ", then the long
                ' form of _dtActualSelecionadaDia from RalvoNia.CalendarioInfo.ObtenerFechaLargo.
                ' For example, if 36404 reads "A" and the date formats as "B", the title is "A -
                ' B".
                Me._fondoDeControl.LlevarTexto(TEXTO_GridTitulo, TomarTexto(36404) & " - " & RalvoNia.CalendarioInfo.ObtenerFechaLargo(Me._dtActualSelecionadaDia))
            Case enCurrentNotebookView.Diarios
                ' The Diarios, Semanales and Meses titles are plain text ids (10900, 10901, 10903)
                ' with no date or period attached.
                Me._fondoDeControl.LlevarTexto(TEXTO_GridTitulo, TomarTexto(10900))
            Case enCurrentNotebookView.Semanales
                Me._fondoDeControl.LlevarTexto(TEXTO_GridTitulo, TomarTexto(10901))
            Case enCurrentNotebookView.Meses
                Me._fondoDeControl.LlevarTexto(TEXTO_GridTitulo, TomarTexto(10903))
        End Select

        ' boton de vista tesoreria
        Me.ttMain.SetToolTip(Me.btnNotebookViewDiario, TomarTexto(37008))
        ' The four view buttons get fixed tooltips (37008, 37003, 37004, 37005) whichever view is
        ' active.
        Me.ttMain.SetToolTip(Me.btnNotebookViewTesoreriaDiaria, TomarTexto(37003))
        Me.ttMain.SetToolTip(Me.btnNotebookViewSemanal, TomarTexto(37004))
        Me.ttMain.SetToolTip(Me.btnNotebookViewMensual, TomarTexto(37005))

        ' ayuda para el control de icanos de ocultar o ver el control de mensajes
        If Me.ctrlTopBar.IsMinimized Then
            ' IsMinimized is read once here, so the top bar's tooltip matches its state at the
            ' moment LlevarTexto runs: 37001 when minimized.
            Me.ttMain.SetToolTip(Me.ctrlTopBar, TomarTexto(37001))
        Else
            ' When the top bar is not minimized, it gets text 37002 instead.
            Me.ttMain.SetToolTip(Me.ctrlTopBar, TomarTexto(37002))
        End If

        ' Ayuda para los botones de cambio de día
        ttMain.SetToolTip(Me.btnGridDiaPrevio, TomarTexto(37006))
        ' The previous-day button gets 37006 and the next-day button 37007. Both are set whatever
        ' view is active.
        ttMain.SetToolTip(Me.btnGridDiaSiguiente, TomarTexto(37007))

        '-------------------------------------------------------------------------------------------
        Me._fondoDeControl.LlevarTexto(TEXTO_Periodo, RalvoNia.PeriodoInfo.ObtenerPeriodoPresentacionIncluirEsBorrado(ActualPeriodo.FechaPeriodoInicialDia, EmpresaSeleccionada.Empresa.Idempresa, EmpresaSeleccionada.Empresa.FechaPeriodoInicialEmpresa))

        '------------------------------------------------------------------------------------------
        ' Llevamos texto del control de calendario
        Me.ctrlCalendario.LlevarTexto()

    End Sub

#End Region

End Class
