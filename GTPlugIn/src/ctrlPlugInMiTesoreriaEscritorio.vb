' Declares the designer-side state of a desktop plug-in control derived from ctrlPlugInBase. It
' holds the tool key strings and, for each of the monthly, weekly, daily and daily-treasury views,
' an UltraGrid with its scroll-bar helper, its column selector and the string keys of its columns.
' A separate summary grid for the daily treasury view has a column selector but no scroll-bar
' helper. Further fields keep the notebook background, the current view and form, the selected
' day, week and month, calendar flags, day appearances, search criteria and the last action.
Imports QuameDor
Imports GTPlugIn.GTIconosEstados

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ctrlPlugInMiTesoreriaEscritorio
    Inherits GTPlugIn.ctrlPlugInBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The base Dispose sits in Finally so it still runs when disposing the container throws.
        ' The container is released only on an explicit dispose and only when the designer created
        ' it.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ' Nombre herramientas
    Private Const HER_EscritorioPlanificacionAgregar As String = "btnEscritorioPlanificacionAgregar" ' Crear planificacion
    ''' <summary>
    ''' Every tool constant holds its key as plain text with the btnEscritorio prefix followed by
    ''' the entity and the action. The trailing comment on each constant names that action.
    ''' </summary>
    Private Const HER_EscritorioApuntesAgregar As String = "btnEscritorioApuntesAgregar"             ' Crear apunte extra
    Private Const HER_EscritorioApuntesBuscar As String = "btnEscritorioApuntesBuscar"               ' Buscar apunte
    Private Const HER_EscritorioApuntesEditar As String = "btnEscritorioApuntesEditar"               ' Editar apunte
    Private Const HER_EscritorioApuntesEliminar As String = "btnEscritorioApuntesEliminar"           ' Eliminar apunte
    Private Const HER_EscritorioApuntesVisualizar As String = "btnEscritorioApuntesVisualizar"       ' Visualizar apunte
    Private Const HER_EscritorioApuntesVisualizarLogs As String = "btnEscritorioApuntesVisualizarLogs" ' Visualizar logs apunte
    Private Const HER_EscritorioReporteApuntes As String = "btnEscritorioReporteApuntes"             ' Reportar apunte
    Private Const HER_EscritorioApuntesImportar As String = "btnEscritorioApuntesImportar"           ' Importar apuntes

#Region " Vista Mensual "
    ''' <summary>
    ''' Each period view keeps the same three fields: the grid, a MimeNix.AyudaGridScrollBar paired
    ''' with it, and a RalvoNia.SelectorColumna. The weekly, daily and daily-treasury regions below
    ''' repeat this triple.
    ''' </summary>
    Private _grdMensual As Infragistics.Win.UltraWinGrid.UltraGrid
    Private _grdMensualAyudaGridScrollBar As MimeNix.AyudaGridScrollBar
    Private _selectorColumnaMensual As RalvoNia.SelectorColumna

    ' Configuración de columnas
    Private Const COLME_NombreMes As String = "colMENombreMes"
    ''' <summary>
    ''' Column keys carry a per-view prefix (colME here, and colSE, colDI, colTD and colTDT below).
    ''' This keeps keys distinct across grids even where columns share a meaning, such as Banco and
    ''' Caja.
    ''' </summary>
    Private Const COLME_Banco As String = "colMEBanco"
    Private Const COLME_Caja As String = "colMECaja"
    Private Const COLME_CobrosMensuales As String = "colMECobrosMensuales"
    Private Const COLME_PagoMensuales As String = "colMEPagoMensuales"
    Private Const COLME_TotalMensual As String = "colMETotalMensual"
    Private Const COLME_Remanente As String = "colMERemanente"
    Private Const COLME_Notificacion As String = "colMENotificacion"
#End Region

#Region " Vista Semanal "
    Private _grdSemanal As Infragistics.Win.UltraWinGrid.UltraGrid
    Private _grdSemanalAyudaGridScrollBar As MimeNix.AyudaGridScrollBar
    Private _selectorColumnaSemanal As RalvoNia.SelectorColumna

    ' Configuración de columnas
    Private Const COLSE_NroSemana As String = "colSENroSemana"
    ''' <summary>
    ''' Same column set as the monthly view, with the week number in place of the month name and
    ''' weekly cobros and pagos in place of monthly ones.
    ''' </summary>
    Private Const COLSE_Banco As String = "colSEBanco"
    Private Const COLSE_Caja As String = "colSECaja"
    Private Const COLSE_CobrosSemanales As String = "colSECobrosSemanales"
    Private Const COLSE_PagoSemanales As String = "colSEPagoSemanales"
    Private Const COLSE_TotalSemanal As String = "colSETotalSemanal"
    Private Const COLSE_Remanente As String = "colSERemanente"
    Private Const COLSE_Notificacion As String = "colSENotificacion"
#End Region

#Region " Vista Diaria "
    Private _grdDia As Infragistics.Win.UltraWinGrid.UltraGrid
    Private _grdDiaAyudaGridScrollBar As MimeNix.AyudaGridScrollBar
    Private _selectorColumnaDia As RalvoNia.SelectorColumna

    ' Configuración de columnas
    Private Const COLDI_NombreDia As String = "colDINombreDia"
    ''' <summary>
    ''' Same column set again, with the day name leading and daily cobros, pagos and total.
    ''' </summary>
    Private Const COLDI_Banco As String = "colDIBanco"
    Private Const COLDI_Caja As String = "colDICaja"
    Private Const COLDI_CobrosDiarios As String = "colDICobrosDiarios"
    Private Const COLDI_PagosDiarios As String = "colDIPagosDiarios"
    Private Const COLDI_TotalDiario As String = "colDITotalDiario"
    Private Const COLDI_Remanente As String = "colDIRemanente"
    Private Const COLDI_Notificacion As String = "colDINotificacion"
#End Region

#Region " Vista Tesoreria Diaria "
    Private _grdTesoreriaDiaria As Infragistics.Win.UltraWinGrid.UltraGrid
    Private _grdTesoreriaDiariaAyudaGridScrollBar As MimeNix.AyudaGridScrollBar
    Private _selectorColumnaTesoreriaDiaria As RalvoNia.SelectorColumna

    ' Configuración de columnas
    Private Const COLTD_Notificacion As String = "colTDNotificacion"
    ''' <summary>
    ''' Unlike the period grids, these keys have no Banco, Caja, cobros, pagos or Remanente column.
    ''' They name per-entry fields such as type, concept, status, balance, entity and invoice
    ''' number.
    ''' </summary>
    Private Const COLTD_TipoApunte As String = "colTDTipoApunte"
    Private Const COLTD_Concepto As String = "colTDConcepto"
    Private Const COLTD_ClienteProveedor As String = "coltdClienteProveedor"
    Private Const COLTD_Estatus As String = "colTDEstatus"
    Private Const COLTD_Saldo As String = "colTDSaldo"
    Private Const COLTD_Entidad As String = "colTDEntidad"
    Private Const COLTD_NroFactura As String = "colTDNroFactura"
    Private Const COLTD_Notas As String = "colTDNotas"

#End Region

#Region " Vista Tesoreria Diaria resumen"
    ''' <summary>
    ''' Of the five grids, only this summary grid is declared without an AyudaGridScrollBar.
    ''' </summary>
    Private _grdTesoreriaDiariaTotal As Infragistics.Win.UltraWinGrid.UltraGrid
    Private _selectorColumnaTesoreriaDiariaTotal As RalvoNia.SelectorColumna

    ' Configuración de columnas
    Private Const COLTDT_Banco As String = "colTDTBanco"
    ''' <summary>
    ''' These keys mirror the daily view's Banco to Remanente columns under the colTDT prefix,
    ''' without a day name or notification column.
    ''' </summary>
    Private Const COLTDT_Caja As String = "colTDTCaja"
    Private Const COLTDT_CobrosDiarios As String = "colTDTCobrosDiarios"
    Private Const COLTDT_PagosDiarios As String = "colTDTPagosDiarios"
    Private Const COLTDT_TotalDiario As String = "colTDTTotalDiario"
    Private Const COLTDT_Remanente As String = "colTDTRemanente"
    ''' <summary>
    ''' TEXTO_Periodo and TEXTO_GridTitulo break the column-key prefix pattern and hold bare key
    ''' texts.
    ''' </summary>
    Private Const TEXTO_Periodo As String = "Periodo"
    Private Const TEXTO_GridTitulo As String = "GridTitulo"

#End Region

    ''' <summary>
    ''' Point array and margin for the notebook-style background, kept next to the
    ''' DorraVik.BackgroundSkinCuaderno instance.
    ''' </summary>
    Private _pfBackgroundNoteBook() As PointF
    Private _sMarginNotebook As Single
    Private _fondoDeControl As DorraVik.BackgroundSkinCuaderno
    Private _bfeTuwL As Boolean

    ''' <summary>
    ''' One selected date is stored per granularity (day, week, month) beside the current view, so
    ''' each view has its own date field rather than sharing one.
    ''' </summary>
    Private _actualVista As enCurrentNotebookView
    Private _frmActualPantalla As Windows.Forms.Form
    Private _bActualizaCalendario As Boolean
    Private _bCalendarioSiguenteSelecionado As Boolean
    Private _dtActualSelecionadaDia As Date
    Private _dtActualSelecionadaSemana As Date
    Private _dtActualSelecionadaMes As Date

#Region " Dias labores y no Laborable de Schedule "

    ''' <summary>
    ''' Three Infragistics appearances mark working days, non-working days and the day before the
    ''' bank and cash opening balance in the schedule.
    ''' </summary>
    Private _diaLaborableSelectedAppearance As Infragistics.Win.Appearance
    Private _diaNoLaborableSelectedAppearance As Infragistics.Win.Appearance
    Private _diaPrevioBancyYCajaSaldoInicoSelectedAppearance As Infragistics.Win.Appearance
#End Region

    ''' <summary>
    ''' Criteria are keyed by enDBCriterioBusquedaApunte and their values are typed Object, so each
    ''' entry's actual type depends on its key.
    ''' </summary>
    Private _dicCriterioBusqueda As System.Collections.Generic.Dictionary(Of GTAccesoCapaDatosSoporte.enDBCriterioBusquedaApunte, Object)
    Private _actualPantallaAccion As enActualPantallaAccion

    ''' <summary>
    ''' Last action done on the desktop: PeriodoCambiado holds a period change still pending
    ''' (Nothing when none is) until the daily grid shows the selected day.
    ''' </summary>
    Private Structure AccionRealizada
        Public PeriodoCambiado As Integer?
    End Structure
    ''' <summary>
    ''' As a structure field, this starts with PeriodoCambiado set to Nothing, so no period change
    ''' is pending when the control is created.
    ''' </summary>
    Private _LastPerformedAction As AccionRealizada

End Class
