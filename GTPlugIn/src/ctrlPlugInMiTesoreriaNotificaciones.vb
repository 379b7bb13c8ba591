' Shows a docked panel listing the selected company's entries (apuntes) that carry notifications,
' limited to the periods checked in a checklist combo, with a one-row grid below that sums
' collections, payments, bank and cash. The constructor builds the background, registers the CDS
' message handlers and creates the column layout of both grids. Later CDS messages reload the
' notified-entry collection and rebuild the period list. ActualizarDataDelGridNotificaciones then
' refills the main grid and passes its accumulated totals to
' ActualizarDataDelGridNotificacionesTotal, and LlevarTexto and LlevarEstiloTexto re-derive
' captions, placeholders and icons from the Tags stored on each row. The toolbar report button
' opens either a warning or a report form, chosen by the result of the activation-key check, and
' broadcasts VisPlugInMiTesoreria while that form stays open.
Option Explicit On
Option Strict On

Imports AlroVio
Imports RalvoNia
Imports GTAyudaDeIconos
Imports MimeNix
Imports ElviLin
Imports DorraVik

Imports CysaTo
Imports CysaTo.EntityClasses
Imports CysaTo.HelperClasses
Imports CysaTo.CollectionClasses
Imports GTAccesoCapaDatosSoporte

Imports MitaVo

Imports Infragistics.Win.UltraWinGrid
Imports SD.LLBLGen.Pro.ORMSupportClasses


''' <summary>
''' Plug-in control whose state lives in the two grids, the period combo, the entry collection and
''' the open-form fields; nearly every path ends by refilling the main grid and then reapplying
''' texts and styles, because those later steps read what the fill stored in the cell Tags.
''' </summary>
Public Class ctrlPlugInMiTesoreriaNotificaciones

#Region " MIEMBROS Componentes "
#End Region

#Region " MIEMBROS Herramientas "
    ''' <summary>
    ''' Toolbar key registered in InicializarHerramientas and matched again in HerramientaActivada
    ''' and in the enable/tooltip update; all three places must use this exact string or the button
    ''' will not react.
    ''' </summary>
    Private Const HER_NotificacionesReporte As String = "btnNotificacionesReporte"
#End Region

#Region " MIEMBROS Controles "
#End Region

#Region " MIEMBROS "
    ''' <summary>
    ''' Main list grid; its DataSource is an UltraDataSource created in
    ''' InicializarGridColumnasNotificaciones, and each of its rows carries the source ApunteEntity
    ''' in row.Tag.
    ''' </summary>
    Private _grdNotificaciones As UltraGrid = Nothing
    ''' <summary>
    ''' Column chooser bound to the main grid; InicializarGridColumnasNotificaciones clears it and
    ''' replaces it with a new instance before registering the columns again.
    ''' </summary>
    Private _selectorColumnaNotificaciones As SelectorColumna = Nothing
    'Colunmas
    Private Const COLN_TipoApunte As String = "colTipoApunte"
    ''' <summary>
    ''' Each COLN_ key names both an UltraDataSource column and the grid column of the same key; the
    ''' Columns.Add order, not this declaration order, fixes the slot in aobjRow: TipoApunte 0,
    ''' Entidad 1, Estatus 2, Fecha 3, ClienteProveedor 4, Concepto 5, Saldo 6, NroFactura 7, Notas
    ''' 8.
    ''' </summary>
    Private Const COLN_Estatus As String = "colEstatus"
    Private Const COLN_Entidad As String = "colEntidad"
    Private Const COLN_Concepto As String = "colConcepto"
    Private Const COLN_ClienteProveedor As String = "colClienteProveedor"
    Private Const COLN_Fecha As String = "colFecha"
    Private Const COLN_Saldo As String = "colSaldo"
    Private Const COLN_NroFactura As String = "colNroFactura"
    Private Const COLN_Notas As String = "colNotas"

    ''' <summary>
    ''' Totals grid holding a single row that ActualizarDataDelGridNotificacionesTotal clears and
    ''' re-adds on each refresh.
    ''' </summary>
    Private _grdNotificacionesTotal As UltraGrid = Nothing
    Private _selectorColumnaNotificacionesTotal As SelectorColumna = Nothing
    'Colunmas
    Private Const COLNT_Pagos As String = "colNTPagos"
    ''' <summary>
    ''' The data source adds these in the order Cobros, Pagos, Banco, Caja, Total, which matches
    ''' aobjRow slots 0 to 4 in ActualizarDataDelGridNotificacionesTotal, not the order declared
    ''' here.
    ''' </summary>
    Private Const COLNT_Cobros As String = "colNTCobros"
    Private Const COLNT_Banco As String = "colNTBanco"
    Private Const COLNT_Caja As String = "colNTCaja"
    Private Const COLNT_Total As String = "colNTTotal"

    ''' <summary>
    ''' Background painter; the boxes set in InicializarFondoDeControl are cleared and defined again
    ''' with font-based sizes in LlevarEstiloTexto.
    ''' </summary>
    Private _fondoDeControl As BackgroundSkinPlugIn = Nothing
#End Region

    ''' <summary>
    ''' The call order matters: the background must exist before InicializarControles, which hands
    ''' the period combo to it; the grids must exist before InicializarEventosDeControles attaches
    ''' grid handlers; and EsInicializar is set last so that row activations during setup skip the
    ''' colouring in _gridBeforeRowActivate.
    ''' </summary>
    Public Sub New()
        Call Me.InitializeComponent()
        Me.Dock = DockStyle.Fill

        Call Me.InicializarHerramientas()
        Call Me.InicializarFondoDeControl()
        Call Me.InicializarTitulos()
        Call Me.InicializarCDS()
        Call Me.InicializarGrids()
        Call Me.InicializarControles()
        Call Me.InicializarEventosDeControles()

        ' Until this flag is set, _gridBeforeRowActivate returns at once, so no row is recoloured
        ' while the grids are being built.
        Me.EsInicializar = True

    End Sub

#Region " Inicializar "

    ''' <summary>
    ''' Adds the report button key to the base toolbar key list; this is the only tool the control
    ''' exposes.
    ''' </summary>
    Private Sub InicializarHerramientas()
        Me._lsToolbarElementKey.Add(ctrlPlugInMiTesoreriaNotificaciones.HER_NotificacionesReporte) 'Sistema
    End Sub

    ''' <summary>
    ''' Defines the initial background boxes from fixed offsets and the current control size;
    ''' LlevarEstiloTexto later replaces them with offsets computed from the font schema.
    ''' </summary>
    Private Sub InicializarFondoDeControl()
        Me._fondoDeControl = New BackgroundSkinPlugIn()
        Me._fondoDeControl.BackgroundDefineBox(True, Me.Size, 0, 86, 0, -1)
        Me._fondoDeControl.BackgroundDefineBox(True, Me.Size, 103, -1, 142, -1)
        Me._fondoDeControl.BackgroundDefineBox(True, Me.Size, -1, 132, -1, 132)

        Me.ControlBackgroundPaint = Me._fondoDeControl
    End Sub

    ''' <summary>
    ''' Only images are set here; the header text depends on the language and is set in LlevarTexto.
    ''' </summary>
    Private Sub InicializarTitulos()
        'Info
        Me.HeaderImageLarge = My.Resources.Notificacion_48x48
        Me.HeaderImageSmall = My.Resources.Notificacion_16x16
    End Sub

    ''' <summary>
    ''' Links each CDS message to a handler. User, company, period and new-day messages share one
    ''' handler that reloads everything and resets the period selection. Notification, entity,
    ''' concept and entry messages share another, which reloads the data but keeps the active row.
    ''' </summary>
    Private Sub InicializarCDS()
        Call MyBase.AgregarCDS(enCDS.Idioma, New CDSEscribo(AddressOf Me._CDS_ActIdioma))
        Call MyBase.AgregarCDS(enCDS.UsuarioConectado, New CDSEscribo(AddressOf Me._CDS_ActUsuarioConectado_ActEmpresaCambiar_ModPeriodos_ActDiaNuevo)) 'independientemente que lea CDS_ActPeriodosCambiar
        Call MyBase.AgregarCDS(enCDS.EmpresasCambiar, New CDSEscribo(AddressOf Me._CDS_ActUsuarioConectado_ActEmpresaCambiar_ModPeriodos_ActDiaNuevo)) 'independientemente que lea CDS_ActPeriodosCambiar
        Call MyBase.AgregarCDS(enCDS.LlevarGrids, New CDSEscribo(AddressOf Me._CDS_LlevarGrids))

        Call MyBase.AgregarCDS(enCDS.ModPeriodos, New CDSEscribo(AddressOf Me._CDS_ActUsuarioConectado_ActEmpresaCambiar_ModPeriodos_ActDiaNuevo))
        Call MyBase.AgregarCDS(enCDS.ActDiaNuevo, New CDSEscribo(AddressOf Me._CDS_ActUsuarioConectado_ActEmpresaCambiar_ModPeriodos_ActDiaNuevo))

        ' This control also sends VisPlugInMiTesoreria itself when its report form opens and
        ' closes, so its own form toggles PlugInPantallaAbierta through this handler.
        Call MyBase.AgregarCDS(enCDS.VisPlugInMiTesoreria, New CDSEscribo(AddressOf Me._CDS_ActPlugInPantallaAbierta))

        Call MyBase.AgregarCDS(enCDS.ModConceptos, New CDSEscribo(AddressOf Me._CDS_ModNotificaciones_ModEntidades_ModConceptos))
        ' The payload of VisNotificaciones is either Nothing or a Date; _CDS_VisNotificaciones
        ' uses it to choose which periods are checked.
        Call MyBase.AgregarCDS(enCDS.VisNotificaciones, New CDSEscribo(AddressOf Me._CDS_VisNotificaciones))
        Call MyBase.AgregarCDS(enCDS.ModUsuarioActPermisos, New CDSEscribo(AddressOf Me._CDS_ModUsuarioActPermisos))
        Call MyBase.AgregarCDS(enCDS.ModPresentacionMoneda, New CDSEscribo(AddressOf Me._CDS_ModPresentacionMoneda))

        Call MyBase.AgregarCDS(enCDS.ModUsuarioActPresentacionVisual, New CDSEscribo(AddressOf Me._CDS_ModUsuarioActPresentacionVisual))

        Call MyBase.AgregarCDS(enCDS.ActAL, New CDSEscribo(AddressOf Me._CDS_ActAL))

        Call MyBase.AgregarCDS(enCDS.ModNotificaciones, New CDSEscribo(AddressOf Me._CDS_ModNotificaciones_ModEntidades_ModConceptos))
        Call MyBase.AgregarCDS(enCDS.ModEntidades, New CDSEscribo(AddressOf Me._CDS_ModNotificaciones_ModEntidades_ModConceptos))
        Call MyBase.AgregarCDS(enCDS.ModApuntes, New CDSEscribo(AddressOf Me._CDS_ModNotificaciones_ModEntidades_ModConceptos))

    End Sub

    ''' <summary>
    ''' Builds both grids with their skins, column choosers and column layouts; both must exist
    ''' before any data refresh or event hookup runs.
    ''' </summary>
    Private Sub InicializarGrids()

        'Pongo el grid
        Me._grdNotificaciones = GridSkinPlugIn.GridSkinNormal(Me.Controls, Me.Size, "grdNotificaciones", 1, 156, 142)
        ' The local is never assigned, so the active-row fore colour receives the default Color
        ' value; the visible highlight comes from the per-cell colours set in
        ' _gridBeforeRowActivate.
        Dim inactivaSeleccionada As System.Drawing.Color
        Me._grdNotificaciones.DisplayLayout.Bands(0).Override.ActiveRowAppearance.ForeColor = inactivaSeleccionada

        'Configurador de columnas
        Me._selectorColumnaNotificaciones = New SelectorColumna(Me._grdNotificaciones)

        'Nucleo del grid
        Call Me.InicializarGridColumnasNotificaciones()
        Call Me.AgregarGridWatch(Me._grdNotificaciones)

        'Pongo el grid
        Me._grdNotificacionesTotal = GridSkinPlugIn.GridSkinPresentacionAbajo(Me.Controls, Me.Size, "NotificacionesTotal", 3, 53)

        'Configurador de columnas
        Me._selectorColumnaNotificacionesTotal = New SelectorColumna(Me._grdNotificacionesTotal)

        'Nucleo del grid
        Call Me.InicializarGridColumsNotificacionesTotal()

    End Sub

    ''' <summary>
    ''' Places the period combo and empties its items; real period items appear only when a CDS
    ''' handler calls LlevarPeriodos.
    ''' </summary>
    Private Sub InicializarControles()
        Call Me.InicializarControlesPosiciones()
        Call Me.InicializarPeriodos()

    End Sub

    ''' <summary>
    ''' Hooks resizing, period checking and the grid's activation, key and double-click events;
    ''' _grdNotificaciones must already exist here.
    ''' </summary>
    Private Sub InicializarEventosDeControles()
        AddHandler Me.Resize, AddressOf Me._resize
        AddHandler Me.cbcPeriodo.OnItemCheck, AddressOf Me._cboPeriodoOnItemCheck
        AddHandler Me._grdNotificaciones.BeforeRowActivate, AddressOf Me._gridBeforeRowActivate
        AddHandler Me._grdNotificaciones.AfterRowActivate, AddressOf Me._gridAfterRowActivate
        AddHandler Me._grdNotificaciones.KeyDown, AddressOf Me._gridKeyDown
        AddHandler Me._grdNotificaciones.DoubleClickRow, AddressOf Me._gridDoubleClickRow

    End Sub

    ''' <summary>
    ''' Fixed left and top offsets for the period combo; LlevarEstiloTexto later moves Top according
    ''' to the font size.
    ''' </summary>
    Private Sub InicializarControlesPosiciones()
        Me.cbcPeriodo.Left = 53
        Me.cbcPeriodo.Top = 62


        ' Leaves an equal margin on both sides plus one pixel; with Width 600 it gives 600 - 106 +
        ' 1 = 495. _resize repeats the same formula.
        Me.cbcPeriodo.Width = Me.Width - Me.cbcPeriodo.Left * 2 + 1

        Call Me._fondoDeControl.LlevarTextoTitulo(Me.cbcPeriodo, String.Empty, False)

    End Sub

    ''' <summary>
    ''' Sets how many items the dropdown shows and turns on the "all" entry, then leaves the list
    ''' empty until the first CDS reload.
    ''' </summary>
    Private Sub InicializarPeriodos()
        Me.cbcPeriodo.NroItemsMostrar = 5
        Me.cbcPeriodo.ItemTodosMostrar = True

        Me.cbcPeriodo.BeginUpdate()
        Me.cbcPeriodo.Clear()
        Me.cbcPeriodo.EndUpdate()

    End Sub

    ''' <summary>
    ''' Rebuilds the combo with one item per yearly step, from the company's first possible period
    ''' up to the current one, both included. If the first period starts three steps before the
    ''' current one, four items are added. Each item keeps its first-day Date in ItemTag, which the
    ''' grid fill and LlevarTexto read back.
    ''' </summary>
    Private Sub LlevarPeriodos(ByVal dtFechaPeriodoPrimerDaSelecionada As Date)

        Dim simpleitem As SimpleItemCheckList = Nothing
        Dim dtDesdePeridoPrimerDia As Date = Nothing
        Dim dtHstPeriodoPrimerDia As Date = Nothing

        dtDesdePeridoPrimerDia = AlroVio.SistemaPreferencias.EmpresaSeleccionada.FechaPrimerPeriodoPosiblePrimerDia
        dtHstPeriodoPrimerDia = AlroVio.SistemaPreferencias.EmpresaSeleccionada.FechaPrimerDiaPeriodoEnCurso

        Me.cbcPeriodo.BeginUpdate()
        Me.cbcPeriodo.Clear()
        While dtDesdePeridoPrimerDia <= dtHstPeriodoPrimerDia

            ' Callers pass Date.MinValue to mean "check every period"; any date whose year is 1900
            ' or earlier falls into this branch.
            If dtFechaPeriodoPrimerDaSelecionada.Year <= 1900 Then
                simpleitem = New SimpleItemCheckList(-1, PeriodoInfo.ObtenerPeriodoPresentacionCorto(dtDesdePeridoPrimerDia, True), 1, True, dtDesdePeridoPrimerDia)
            Else
                ' Only the item whose first day equals the given Date exactly (time included) is
                ' checked; a date that matches no period leaves every item unchecked, and the grid
                ' then shows no rows.
                simpleitem = New SimpleItemCheckList(-1, PeriodoInfo.ObtenerPeriodoPresentacionCorto(dtDesdePeridoPrimerDia, True), 1, dtDesdePeridoPrimerDia = dtFechaPeriodoPrimerDaSelecionada, dtDesdePeridoPrimerDia)
            End If

            Me.cbcPeriodo.AgregarItem(simpleitem)

            ' Periods are one year apart, so the loop ends once the step passes the first day of
            ' the current period.
            dtDesdePeridoPrimerDia = dtDesdePeridoPrimerDia.AddYears(1)
        End While
        Me.cbcPeriodo.EndUpdate()

    End Sub

    ''' <summary>
    ''' Applies all language-dependent texts and rewrites per-row tooltips and client/provider
    ''' placeholders from the cell Tags. It must therefore run after
    ''' ActualizarDataDelGridNotificaciones has tagged the rows, and it has to be called again after
    ''' each refill.
    ''' </summary>
    Private Sub LlevarTexto()
        Dim simpleitem As SimpleItemCheckList = Nothing
        Dim row As UltraGridRow = Nothing
        Dim dtFechaPeriodoPrimerDia As Date = Nothing

        Me.HeaderName = SoporteDeIdiomas.TomarTexto(4203) 'Notificaciones

        'Inicializo 
        Call Me._fondoDeControl.LlevarTexto(Me.cbcPeriodo.Name, SoporteDeIdiomas.TomarTexto(12006)) 'Periodo

        ' Item captions are rebuilt from the stored first-day Date, so they follow the current
        ' language without rebuilding the list.
        For Each simpleitem In Me.cbcPeriodo.ListItems
            If simpleitem.ItemID >= 0 Then
                dtFechaPeriodoPrimerDia = CType(simpleitem.ItemTag, Date)
                simpleitem.LlevarIdiomaIDyNombre(-1, PeriodoInfo.ObtenerPeriodoPresentacionCorto(dtFechaPeriodoPrimerDia, True))
            End If
        Next

        'Para el tamano!
        Me.cbcPeriodo.NingunItemSeleccionadoText = "(" + SoporteDeIdiomas.TomarTexto(17002) + ")" 'Ningún ítem seleccionado
        Me.cbcPeriodo.ItemTodosTexto = "[" + SoporteDeIdiomas.TomarTexto(17000) + "]" 'Todos        

        ' The three icon columns show no caption text; their header is the image set in
        ' LlevarEstiloTexto and the tooltip carries the name.
        Me._grdNotificaciones.DisplayLayout.Bands(0).Columns(COLN_TipoApunte).Header.Caption = String.Empty
        Me._grdNotificaciones.DisplayLayout.Bands(0).Columns(COLN_TipoApunte).Header.ToolTipText = SoporteDeIdiomas.TomarTexto(15018) 'Tipo de apunte

        Me._grdNotificaciones.DisplayLayout.Bands(0).Columns(COLN_Estatus).Header.Caption = String.Empty
        Me._grdNotificaciones.DisplayLayout.Bands(0).Columns(COLN_Estatus).Header.ToolTipText = SoporteDeIdiomas.TomarTexto(15001) 'Estatus

        Me._grdNotificaciones.DisplayLayout.Bands(0).Columns(COLN_Entidad).Header.Caption = String.Empty
        Me._grdNotificaciones.DisplayLayout.Bands(0).Columns(COLN_Entidad).Header.ToolTipText = SoporteDeIdiomas.TomarTexto(15022) 'Entidad

        Me._grdNotificaciones.DisplayLayout.Bands(0).Columns(COLN_Fecha).Header.Caption = SoporteDeIdiomas.TomarTexto(12016) 'Fecha
        Me._grdNotificaciones.DisplayLayout.Bands(0).Columns(COLN_Fecha).Header.ToolTipText = SoporteDeIdiomas.TomarTexto(53400) 'Fecha

        Me._grdNotificaciones.DisplayLayout.Bands(0).Columns(COLN_ClienteProveedor).Header.Caption = SoporteDeIdiomas.TomarTexto(12021) 'Cliente / Proveedor
        Me._grdNotificaciones.DisplayLayout.Bands(0).Columns(COLN_ClienteProveedor).Header.ToolTipText = SoporteDeIdiomas.TomarTexto(59401) 'Cliente o proveedor del apunte

        Me._grdNotificaciones.DisplayLayout.Bands(0).Columns(COLN_Concepto).Header.Caption = SoporteDeIdiomas.TomarTexto(12024) 'Concepto
        Me._grdNotificaciones.DisplayLayout.Bands(0).Columns(COLN_Concepto).Header.ToolTipText = SoporteDeIdiomas.TomarTexto(15000) 'Concepto

        Me._grdNotificaciones.DisplayLayout.Bands(0).Columns(COLN_Saldo).Header.Caption = SoporteDeIdiomas.TomarTexto(12026) 'Cantidad
        Me._grdNotificaciones.DisplayLayout.Bands(0).Columns(COLN_Saldo).Header.ToolTipText = SoporteDeIdiomas.TomarTexto(15002) 'Importe

        Me._grdNotificaciones.DisplayLayout.Bands(0).Columns(COLN_NroFactura).Header.Caption = SoporteDeIdiomas.TomarTexto(12027) 'Nro de Factura
        Me._grdNotificaciones.DisplayLayout.Bands(0).Columns(COLN_NroFactura).Header.ToolTipText = SoporteDeIdiomas.TomarTexto(15019) 'Nro de factura

        Me._grdNotificaciones.DisplayLayout.Bands(0).Columns(COLN_Notas).Header.Caption = SoporteDeIdiomas.TomarTexto(12014) 'Comentarios
        Me._grdNotificaciones.DisplayLayout.Bands(0).Columns(COLN_Notas).Header.ToolTipText = SoporteDeIdiomas.TomarTexto(15006) 'Comentarios

        'Configurador de columnas
        Me._selectorColumnaNotificaciones.LlevatTexto(COLN_TipoApunte, SoporteDeIdiomas.TomarTexto(12023)) 'Tipo de Apunte
        Me._selectorColumnaNotificaciones.LlevatTexto(COLN_Entidad, SoporteDeIdiomas.TomarTexto(12018)) 'Entidad
        Me._selectorColumnaNotificaciones.LlevatTexto(COLN_Estatus, SoporteDeIdiomas.TomarTexto(12025))
        Me._selectorColumnaNotificaciones.LlevatTexto(COLN_Fecha, SoporteDeIdiomas.TomarTexto(12016)) 'Fecha
        Me._selectorColumnaNotificaciones.LlevatTexto(COLN_ClienteProveedor, SoporteDeIdiomas.TomarTexto(12021)) 'Cliente / Proveedor
        Me._selectorColumnaNotificaciones.LlevatTexto(COLN_Concepto, SoporteDeIdiomas.TomarTexto(12024)) 'Concepto
        Me._selectorColumnaNotificaciones.LlevatTexto(COLN_Saldo, SoporteDeIdiomas.TomarTexto(12026)) 'Cantidad
        Me._selectorColumnaNotificaciones.LlevatTexto(COLN_NroFactura, SoporteDeIdiomas.TomarTexto(12027)) 'Nro de Factura
        Me._selectorColumnaNotificaciones.LlevatTexto(COLN_Notas, SoporteDeIdiomas.TomarTexto(12014)) 'Comentarios        


        ' Tags read in this loop: TipoApunte holds the enIconIDTipo, ClienteProveedor holds the
        ' client or provider id (or -1), Estatus holds the status and Fecha holds the Date. All
        ' are set per row in ActualizarDataDelGridNotificaciones, and icon types not listed in the
        ' first Select get no tooltip.
        For Each row In Me._grdNotificaciones.Rows
            'tooltips
            Select Case CType(row.Cells(COLN_TipoApunte).Tag, enIconIDTipo)
                Case enIconIDTipo.ApunteProyecto
                    row.Cells(COLN_TipoApunte).ToolTipText = SoporteDeIdiomas.TomarTexto(15021)
                Case enIconIDTipo.Pagos
                    row.Cells(COLN_TipoApunte).ToolTipText = SoporteDeIdiomas.TomarTexto(15013)
                Case enIconIDTipo.Seguro
                    row.Cells(COLN_TipoApunte).ToolTipText = SoporteDeIdiomas.TomarTexto(15012)
                Case enIconIDTipo.TraBancoAPagos
                    row.Cells(COLN_TipoApunte).ToolTipText = SoporteDeIdiomas.TomarTexto(15011)
                Case enIconIDTipo.TraBancoDeCobros
                    row.Cells(COLN_TipoApunte).ToolTipText = SoporteDeIdiomas.TomarTexto(15010)

                Case enIconIDTipo.AnyadirCobro
                    row.Cells(COLN_TipoApunte).ToolTipText = SoporteDeIdiomas.TomarTexto(15021)
                Case enIconIDTipo.Transferencia
                    row.Cells(COLN_TipoApunte).ToolTipText = SoporteDeIdiomas.TomarTexto(15009)
                Case enIconIDTipo.TraCajaABanco
                    row.Cells(COLN_TipoApunte).ToolTipText = SoporteDeIdiomas.TomarTexto(15008)
            End Select

            'v2.0.2.0
            'Cliente / Proveedor
            Select Case CType(row.Cells(COLN_TipoApunte).Tag, enIconIDTipo)
                Case enIconIDTipo.ApunteProyecto
                    ' For project entries and added collections, the placeholder replaces the
                    ' value only when the Tag is -1, meaning the fill found no client or provider.
                    ' The icon types in the other cases always overwrite the text written during
                    ' the fill, so for them this text is what finally shows.
                    If CType(row.Cells(COLN_ClienteProveedor).Tag, Integer) = -1 Then
                        row.Cells(COLN_ClienteProveedor).Value = "<< " + SoporteDeIdiomas.TomarTexto(10044) + " >>"
                    End If
                Case enIconIDTipo.Pagos, enIconIDTipo.Seguro
                    row.Cells(COLN_ClienteProveedor).Value = "<< " + SoporteDeIdiomas.TomarTexto(10046) + " >>"

                Case enIconIDTipo.RecepcionDeCobro, enIconIDTipo.TraBancoAPagos, enIconIDTipo.TraBancoDeCobros, enIconIDTipo.EnvioDeDocumentoApagar
                    row.Cells(COLN_ClienteProveedor).Value = "<< " + SoporteDeIdiomas.TomarTexto(10048) + " >>"

                Case enIconIDTipo.AnyadirCobro
                    If CType(row.Cells(COLN_ClienteProveedor).Tag, Integer) = -1 Then
                        row.Cells(COLN_ClienteProveedor).Value = "<< " + SoporteDeIdiomas.TomarTexto(10045) + " >>"
                    End If

                Case enIconIDTipo.Transferencia, enIconIDTipo.TraCajaABanco
                    row.Cells(COLN_ClienteProveedor).Value = "<< " + SoporteDeIdiomas.TomarTexto(10047) + " >>"
            End Select

            'Tooltips
            Select Case CType(row.Cells(COLN_Estatus).Tag, enDBApunteEstatus)
                Case enDBApunteEstatus.Previsto : row.Cells(COLN_Estatus).ToolTipText = SoporteDeIdiomas.TomarTexto(15016) 'cobros y pagos previstos
                Case enDBApunteEstatus.Pendiente : row.Cells(COLN_Estatus).ToolTipText = SoporteDeIdiomas.TomarTexto(15014) 'cobrosypagos pendientes
                Case enDBApunteEstatus.Anulado : row.Cells(COLN_Estatus).ToolTipText = SoporteDeIdiomas.TomarTexto(15015) 'Cobrosypagoss anulados
                Case enDBApunteEstatus.Realizado : row.Cells(COLN_Estatus).ToolTipText = SoporteDeIdiomas.TomarTexto(15017) 'Cobrosypagos realdos
            End Select
            ' The long date comes from the Date Tag, not from the short text in the cell; CDate
            ' would throw on a row without that Tag.
            row.Cells(COLN_Fecha).ToolTipText = CalendarioInfo.ObtenerFechaLargo(CDate(row.Cells(COLN_Fecha).Tag))

        Next

        'grd total
        Me._grdNotificacionesTotal.DisplayLayout.Bands(0).Columns(COLNT_Cobros).Header.Caption = SoporteDeIdiomas.TomarTexto(12002) 'Cobros
        ' The header tooltip of each totals column comes from a separate text id, so tooltip and
        ' caption can differ.
        Me._grdNotificacionesTotal.DisplayLayout.Bands(0).Columns(COLNT_Cobros).Header.ToolTipText = SoporteDeIdiomas.TomarTexto(37418) 'Cobros

        Me._grdNotificacionesTotal.DisplayLayout.Bands(0).Columns(COLNT_Pagos).Header.Caption = SoporteDeIdiomas.TomarTexto(12001) 'Pagos
        Me._grdNotificacionesTotal.DisplayLayout.Bands(0).Columns(COLNT_Pagos).Header.ToolTipText = SoporteDeIdiomas.TomarTexto(37419) 'Pagos

        Me._grdNotificacionesTotal.DisplayLayout.Bands(0).Columns(COLNT_Banco).Header.Caption = SoporteDeIdiomas.TomarTexto(10014) 'Banco
        Me._grdNotificacionesTotal.DisplayLayout.Bands(0).Columns(COLNT_Banco).Header.ToolTipText = SoporteDeIdiomas.TomarTexto(37423) 'Banco

        Me._grdNotificacionesTotal.DisplayLayout.Bands(0).Columns(COLNT_Caja).Header.Caption = SoporteDeIdiomas.TomarTexto(10015) 'Caja
        Me._grdNotificacionesTotal.DisplayLayout.Bands(0).Columns(COLNT_Caja).Header.ToolTipText = SoporteDeIdiomas.TomarTexto(37424) 'Caja

        Me._grdNotificacionesTotal.DisplayLayout.Bands(0).Columns(COLNT_Total).Header.Caption = SoporteDeIdiomas.TomarTexto(12029) 'Total
        Me._grdNotificacionesTotal.DisplayLayout.Bands(0).Columns(COLNT_Total).Header.ToolTipText = SoporteDeIdiomas.TomarTexto(37420) 'Total


        'Inicializo el configurador
        Call Me._selectorColumnaNotificacionesTotal.LlevatTexto(COLNT_Cobros, SoporteDeIdiomas.TomarTexto(12002)) 'Cobros
        Call Me._selectorColumnaNotificacionesTotal.LlevatTexto(COLNT_Pagos, SoporteDeIdiomas.TomarTexto(12001)) 'Pagos
        Call Me._selectorColumnaNotificacionesTotal.LlevatTexto(COLNT_Banco, SoporteDeIdiomas.TomarTexto(10014)) 'Banco
        Call Me._selectorColumnaNotificacionesTotal.LlevatTexto(COLNT_Caja, SoporteDeIdiomas.TomarTexto(10015)) 'Caja
        Call Me._selectorColumnaNotificacionesTotal.LlevatTexto(COLNT_Total, SoporteDeIdiomas.TomarTexto(12029)) 'Total

    End Sub

    ''' <summary>
    ''' Applies the user's font metrics: resizes both grids, repositions the combo, redraws the
    ''' background boxes from computed offsets and regenerates every icon at the user's row height.
    ''' The icons are rebuilt from the cell Tags and the row entity, so this also depends on a prior
    ''' fill.
    ''' </summary>
    Private Sub LlevarEstiloTexto()

        Dim ugc As UltraGridColumn = Nothing
        Dim iIniY As Integer
        Dim iFinY As Integer

        iIniY = -1
        iFinY = -1
        ugc = Nothing
        Dim row As UltraGridRow = Nothing
        Dim iGridAlturaCabecera As Integer = -1

        'grid
        Call GridSkinBase.LlevarGridAltura(Me._grdNotificaciones)
        Call GridSkinBase.LlevarGridAltura(Me._grdNotificacionesTotal)

        Me.cbcPeriodo.Font = SchemaFuente.FuenteCamposContenido
        Me.cbcPeriodo.HeightFixed = SchemaFuente.CampoTamano
        Me.cbcPeriodo.ItemHeight = SchemaFuente.CampoTamanoItem
        ' The combo sits below a title whose height grows with the title font, so its Top moves by
        ' the same amount.
        Me.cbcPeriodo.Top = 52 + SchemaFuente.CamposTitulosFuenteTamano

        'Inicilizo los fondos
        Me._fondoDeControl.BackgroundClear()

        'Parte de visual
        'Cliente / proveedor
        iIniY = 54 + SchemaFuente.CamposTitulosFuenteTamano + SchemaFuente.CampoIncrementoVerticalConCabecera * 0 + SchemaFuente.CampoTamano
        ' Space kept at the bottom for the totals grid. With a header of 20 and a field of 22,
        ' iFinY = 20 + 22 + 54 = 96.
        iFinY = SchemaFuente.GridAlturaCabecera + SchemaFuente.GridAlturaCampo + 54

        Me._fondoDeControl.BackgroundDefineBox(True, Me.Size, 0, iIniY, 0, -1)
        Me._fondoDeControl.BackgroundDefineBox(True, Me.Size, 17 + iIniY, -1, 17 + iFinY, -1)
        Me._fondoDeControl.BackgroundDefineBox(True, Me.Size, -1, iFinY, -1, iFinY)

        ' With Height 600, iIniY 86 and iFinY 96, the grid top is 156 and its height is 600 - (69
        ' + 96 + 156) = 279.
        Me._grdNotificaciones.Top = 70 + iIniY
        Me._grdNotificaciones.Height = Me.Height - (69 + iFinY + Me._grdNotificaciones.Top)


        ' Anchors the totals grid to the bottom edge: with the numbers above, Top = 600 - 93 = 507
        ' and Height = 20 + 22 = 42, exactly one header plus one row.
        Me._grdNotificacionesTotal.Top = Me.Height - (iFinY - 3)
        Me._grdNotificacionesTotal.Height = SchemaFuente.GridAlturaCabecera + SchemaFuente.GridAlturaCampo

        '
        iGridAlturaCabecera = SchemaFuente.GridAlturaCabecera
        'grid notificaciones
        ugc = Me._grdNotificaciones.DisplayLayout.Bands(0).Columns(COLN_TipoApunte)
        ' Both branches set the same values. Shrinking sets MinWidth first and growing sets
        ' MaxWidth first, so MinWidth never exceeds MaxWidth between the assignments; the icon
        ' column ends up square, as wide as the header is high.
        If ugc.Width > iGridAlturaCabecera Then
            ugc.MinWidth = iGridAlturaCabecera
            ugc.MaxWidth = iGridAlturaCabecera
            ugc.Width = iGridAlturaCabecera
        Else
            ugc.MaxWidth = iGridAlturaCabecera
            ugc.MinWidth = iGridAlturaCabecera
            ugc.Width = iGridAlturaCabecera
        End If
        ' Header and cell icons are regenerated at the user's row height; the cell image comes
        ' from the enIconIDTipo kept in the cell Tag.
        ugc.Header.Appearance.Image = IconoParaGrid.ObtenerIconoParaApunteTipoCabacera(SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)
        For Each row In Me._grdNotificaciones.Rows
            row.Cells(COLN_TipoApunte).Value = IconoParaGrid.ObtenerIconoParaApunteTipo(CType(row.Cells(COLN_TipoApunte).Tag, enIconIDTipo), SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)
        Next

        ugc = Me._grdNotificaciones.DisplayLayout.Bands(0).Columns(COLN_Entidad)
        If ugc.Width > iGridAlturaCabecera Then
            ugc.MinWidth = iGridAlturaCabecera
            ugc.MaxWidth = iGridAlturaCabecera
            ugc.Width = iGridAlturaCabecera
        Else
            ugc.MaxWidth = iGridAlturaCabecera
            ugc.MinWidth = iGridAlturaCabecera
            ugc.Width = iGridAlturaCabecera
        End If
        ugc.Header.Appearance.Image = IconoParaGrid.ObtenerIconoParaEntidadCabacera(SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)
        For Each row In Me._grdNotificaciones.Rows
            ' The entity icon is built from the ApunteEntity in row.Tag rather than from a cell
            ' Tag, so every row must carry its entity.
            row.Cells(COLN_Entidad).Value = IconoParaGrid.ObtenerIconoParaEntidad(CType(row.Tag, ApunteEntity).EntidadDestino, SistemaPreferencias.UsuarioConectado.AlturaDeLaFila, 2)
        Next

        ugc = Me._grdNotificaciones.DisplayLayout.Bands(0).Columns(COLN_Estatus)
        If ugc.Width > iGridAlturaCabecera Then
            ugc.MinWidth = iGridAlturaCabecera
            ugc.MaxWidth = iGridAlturaCabecera
            ugc.Width = iGridAlturaCabecera
        Else
            ugc.MaxWidth = iGridAlturaCabecera
            ugc.MinWidth = iGridAlturaCabecera
            ugc.Width = iGridAlturaCabecera
        End If
        ugc.Header.Appearance.Image = IconoParaGrid.ObtenerIconoParaApunteEstatusCabacera(SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)
        For Each row In Me._grdNotificaciones.Rows
            row.Cells(COLN_Estatus).Value = IconoParaGrid.ObtenerIconoParaApunteEstatus(CType(row.Cells(COLN_Estatus).Tag, enDBApunteEstatus), SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)
        Next

        ' Repaints the control so the redefined background boxes show.
        Me.Invalidate()

    End Sub

    ''' <summary>
    ''' Language change: texts first, then tool tooltips, which are also language dependent.
    ''' </summary>
    Private Sub _CDS_ActIdioma(ByVal data As Object)
        Call Me.LlevarTexto()
        Call ActualizarHabilitacionYTooltipsParaHerramientas()
    End Sub

    ''' <summary>
    ''' Repeats the activation-key check; its result decides between the report and the warning in
    ''' ManejarNotificacionesReporte.
    ''' </summary>
    Private Sub _CDS_ActAL(ByVal data As Object)
        Me._usuarioTienePermisoParaNivel = Me.ComprobarClaveDeActivacion()
    End Sub

    ''' <summary>
    ''' Full reload: checks the key, fetches the company's notified entries, checks every period
    ''' (Date.MinValue), refills without keeping the active row so the first row becomes active,
    ''' then applies texts and styles in that order because both read the new rows.
    ''' </summary>
    Private Sub _CDS_ActUsuarioConectado_ActEmpresaCambiar_ModPeriodos_ActDiaNuevo(ByVal data As Object)
        Me._usuarioTienePermisoParaNivel = Me.ComprobarClaveDeActivacion()
        Me._colApunteConNotificacion = GTAccesoCapaDatosSoporte.SoporteNotificaciones.ObtenerApuntesConNotificaciones(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa)
        Call Me.LlevarPeriodos(Date.MinValue)
        Call Me.ActualizarDataDelGridNotificaciones(False)
        Call Me.LlevarTexto()
        Call Me.LlevarEstiloTexto()
        Call ActualizarHabilitacionYTooltipsParaHerramientas()
    End Sub

    ''' <summary>
    ''' The payload must be a Boolean; CType throws on anything else. While it is True, the report
    ''' button and the open-entry keys stay inactive.
    ''' </summary>
    Private Sub _CDS_ActPlugInPantallaAbierta(ByVal data As Object)
        Me.PlugInPantallaAbierta = CType(data, Boolean)
        Call ActualizarHabilitacionYTooltipsParaHerramientas()
    End Sub

    ''' <summary>
    ''' Fetches the collection again and refills while keeping the active entry selected, then
    ''' reapplies texts and styles to the new rows.
    ''' </summary>
    Private Sub _CDS_ModNotificaciones_ModEntidades_ModConceptos(ByVal data As Object)
        Me._colApunteConNotificacion = GTAccesoCapaDatosSoporte.SoporteNotificaciones.ObtenerApuntesConNotificaciones(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa)
        Call Me.ActualizarDataDelGridNotificaciones(True)
        Call Me.LlevarTexto()
        Call Me.LlevarEstiloTexto()
    End Sub

    ''' <summary>
    ''' Refills from the collection already loaded, without querying it again.
    ''' </summary>
    Private Sub _CDS_LlevarGrids(ByVal data As Object)
        Call Me.ActualizarDataDelGridNotificaciones(True)
        Call Me.LlevarTexto()
        Call Me.LlevarEstiloTexto()
    End Sub

    ''' <summary>
    ''' Nothing checks every period; a Date checks only the period starting on that exact day.
    ''' Styles are not reapplied here, so icons keep the size used during the fill.
    ''' </summary>
    Private Sub _CDS_VisNotificaciones(ByVal data As Object)
        If data Is Nothing Then
            Call Me.LlevarPeriodos(Date.MinValue)
        Else
            Call Me.LlevarPeriodos(CType(data, Date))
        End If
        Call Me.ActualizarDataDelGridNotificaciones(True)
        Call Me.LlevarTexto()

    End Sub

    Private Sub _CDS_ModUsuarioActPermisos(ByVal data As Object)
        Call ActualizarHabilitacionYTooltipsParaHerramientas()
    End Sub

    ''' <summary>
    ''' Money strings are built during the fill, so a currency format change needs a full refill.
    ''' </summary>
    Private Sub _CDS_ModPresentacionMoneda(ByVal data As Object)
        Call Me.ActualizarDataDelGridNotificaciones(True)
        Call Me.LlevarTexto()
    End Sub

    ''' <summary>
    ''' Only layout and icons depend on the visual preferences, so the data is left untouched.
    ''' </summary>
    Private Sub _CDS_ModUsuarioActPresentacionVisual(ByVal data As Object)
        Call Me.LlevarEstiloTexto()
    End Sub

#End Region



#Region " MANEJAR Herramientas: Herramientas, Menus y Toolbar Buttones y ContextMenu "

    ''' <summary>
    ''' Works out whether the report tool is enabled and what tooltips it shows, then passes them
    ''' with F6 as shortcut to the base overload. It does nothing while the control is hidden or
    ''' IsLoading is set, which is why the fill clears IsLoading before calling it.
    ''' </summary>
    Protected Overrides Sub ActualizarHabilitacionYTooltipsParaHerramientas()
        Dim bPermite As Boolean = False
        Dim strTooltipBoton As String = String.Empty
        Dim strTooltipMenu As String = String.Empty

        If Not Me.EsVisible Or Me.IsLoading Then Exit Sub

        With AlroVio.SistemaPreferencias.UsuarioConectado
            ' Without the notification-view permission the tool is disabled and shows no tooltips.
            If .UsuarioTienePermisos(enDBUsuarioPermiso.VisualizacionNotificaciones) Then
                bPermite = True
                'Actualizo el permiso de reporte
                Me.PermiteReporte = Not Me.PlugInPantallaAbierta

                'Tooltips
                strTooltipBoton = SoporteDeIdiomas.TomarTexto(52200) 'enviar notificaciones periodo 
                strTooltipMenu = String.Empty
                ' The menu tooltip explains why the tool is disabled only when a screen is open;
                ' otherwise it stays empty.
                If Me.PlugInPantallaAbierta Then strTooltipMenu = SoporteDeIdiomas.TomarTexto(14000) 'Desactivar con la pantalla grafica de ayuda!

            Else
                bPermite = False

                'otros controles
                Me.PermiteReporte = False

                strTooltipBoton = String.Empty
                strTooltipMenu = String.Empty
            End If

        End With

        'Como lo tenemos todo preparado? Con un standar de botones
        Call Me.ActualizarHabilitacionYTooltipsParaHerramientas(HER_NotificacionesReporte, bPermite, Me.PermiteReporte, strTooltipBoton, strTooltipMenu, Shortcut.F6)

    End Sub

    ''' <summary>
    ''' Dispatches toolbar actions by key; any key other than the report key is ignored.
    ''' </summary>
    Protected Overrides Sub HerramientaActivada(ByVal strNombreDeHerramienta As String)
        Select Case strNombreDeHerramienta
            Case HER_NotificacionesReporte : Call Me.ManejarNotificacionesReporte()
        End Select
    End Sub

#End Region

#Region " MANJEAR Toolbars Botones: Reportes Preferencias "
    ''' <summary>
    ''' Holds the form opened from the toolbar; _FormClosed disposes it and sets it to Nothing.
    ''' </summary>
    Private _frmActualPantalla As Form = Nothing
    Private _actualPantallaAccion As enActualPantallaAccion = enActualPantallaAccion.Nada
    ''' <summary>
    ''' Records which kind of form was opened, so _FormClosed can tell a warning from a report.
    ''' </summary>
    Private Enum enActualPantallaAccion As Integer
        Nada
        Reporte
    End Enum

    ''' <summary>
    ''' False until the first ActAL or full-reload handler runs the activation-key check.
    ''' </summary>
    Private _usuarioTienePermisoParaNivel As Boolean = False

    ''' <summary>
    ''' Opens a warning box when the key check failed, or a report form built from the checked
    ''' period items otherwise. Either form is shown modeless with this control as owner and watched
    ''' for closing. VisPlugInMiTesoreria True is then broadcast, which also reaches this control's
    ''' own handler and blocks further reports until the form closes.
    ''' </summary>
    Private Sub ManejarNotificacionesReporte()

        If Me._usuarioTienePermisoParaNivel = False Then
            Me._frmActualPantalla = New frmMsgBox(SoporteDeIdiomas.TomarTexto(80200), SoporteDeIdiomas.TomarTexto(81615) + " " + SoporteDeIdiomas.TomarTexto(81622), frmMsgBox.enMsgBoxTipo.Warning, frmMsgBox.enMsgBoxBotones.OK)
            Me._frmActualPantalla.Show(Me)
            Me._actualPantallaAccion = enActualPantallaAccion.Nada
        Else
            Me._frmActualPantalla = New frmReporteNotificaciones(Me.cbcPeriodo.CheckedItems)
            Me._frmActualPantalla.Show(Me)
            Me._actualPantallaAccion = enActualPantallaAccion.Reporte
        End If

        ' The handler is attached for both outcomes, so the True broadcast below is always undone
        ' by _FormClosed.
        AddHandler Me._frmActualPantalla.FormClosed, AddressOf Me._FormClosed

        Me._CDSEnviar(enCDS.VisPlugInMiTesoreria, True, True)

    End Sub

    ''' <summary>
    ''' Detaches itself before disposing the form, then broadcasts False so the tools and grid keys
    ''' are enabled again.
    ''' </summary>
    Private Sub _FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)

        RemoveHandler Me._frmActualPantalla.FormClosed, AddressOf Me._FormClosed


        Select Case Me._actualPantallaAccion
            Case enActualPantallaAccion.Nada

        End Select

        Me._frmActualPantalla.Dispose()
        Me._frmActualPantalla = Nothing

        Me._CDSEnviar(enCDS.VisPlugInMiTesoreria, False, True)

    End Sub

#End Region

#Region " MANEJAR Controles "
#End Region

#Region " MANEJAR EventosDeControles "

#Region " Controles "

    ''' <summary>
    ''' Notified entries of the selected company, loaded in the reload handlers; the fill addresses
    ''' it by the indices returned for the checked periods.
    ''' </summary>
    Private _colApunteConNotificacion As ApunteCollection = Nothing
    ''' <summary>
    ''' Row whose cells currently carry the white highlight, so the next activation can restore its
    ''' colours.
    ''' </summary>
    Private _rowUltimoActivo As UltraGridRow = Nothing


    ''' <summary>
    ''' Keeps the combo width in step with the control and resizes its title box to match.
    ''' </summary>
    Private Sub _resize(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.cbcPeriodo.Width = Me.Width - Me.cbcPeriodo.Left * 2 + 1
        Call Me._fondoDeControl.LlevarTextoTituloTamano(Me.cbcPeriodo)
    End Sub

    ''' <summary>
    ''' Any check change refills the grid, keeping the active entry, and reapplies texts because
    ''' placeholders and tooltips come from the new rows.
    ''' </summary>
    Private Sub _cboPeriodoOnItemCheck(ByVal sender As GTComboBoxCheck, ByVal item As SimpleItemCheckList)

        Call Me.ActualizarDataDelGridNotificaciones(True)
        Call Me.LlevarTexto()

    End Sub

    ''' <summary>
    ''' Colours the previous row's text cells black and the new row's white; the amount cell keeps
    ''' the user's negative colour whenever its Tag is below zero. Any exception during recolouring
    ''' is swallowed, so activation is never blocked by it.
    ''' </summary>
    Private Sub _gridBeforeRowActivate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.RowEventArgs)
        Dim row As UltraGridRow = Nothing
        Dim usuario As UsuarioConectado = Nothing

        ' Skipped during construction; EsInicializar is set only at the end of New.
        If Not Me.EsInicializar Then Exit Sub

        usuario = SistemaPreferencias.UsuarioConectado
        Try
            If Me._rowUltimoActivo IsNot Nothing Then
                row = Me._rowUltimoActivo

                row.Cells(COLN_Concepto).Appearance.ForeColor = Color.Black
                row.Cells(COLN_ClienteProveedor).Appearance.ForeColor = Color.Black
                row.Cells(COLN_Fecha).Appearance.ForeColor = Color.Black
                row.Cells(COLN_NroFactura).Appearance.ForeColor = Color.Black
                row.Cells(COLN_Notas).Appearance.ForeColor = Color.Black
                ' The colour follows the sign of the Double Tag, not of the shown text: a Tag of
                ' -25 gives the negative colour and a Tag of 0 gives black.
                row.Cells(COLN_Saldo).Appearance.ForeColor = CType(IIf((CType(row.Cells(COLN_Saldo).Tag, Double)) >= 0, Color.Black, usuario.ColorParaRemanentesNegativos), Color)
            End If
            If e.Row IsNot Nothing Then
                row = e.Row

                row.Cells(COLN_Concepto).Appearance.ForeColor = Color.White
                row.Cells(COLN_ClienteProveedor).Appearance.ForeColor = Color.White
                row.Cells(COLN_Fecha).Appearance.ForeColor = Color.White
                row.Cells(COLN_NroFactura).Appearance.ForeColor = Color.White
                row.Cells(COLN_Notas).Appearance.ForeColor = Color.White
                row.Cells(COLN_Saldo).Appearance.ForeColor = CType(IIf((CType(row.Cells(COLN_Saldo).Tag, Double)) >= 0, Color.White, usuario.ColorParaRemanentesNegativos), Color)

                Me._rowUltimoActivo = row
            Else
                ' When no row becomes active, nothing is remembered, so no later activation tries
                ' to reset an old row.
                Me._rowUltimoActivo = Nothing
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Tool state is refreshed after every row change.
    ''' </summary>
    Private Sub _gridAfterRowActivate(ByVal sender As Object, ByVal e As System.EventArgs)
        Call ActualizarHabilitacionYTooltipsParaHerramientas()
    End Sub

    ''' <summary>
    ''' Enter without modifiers opens the active entry through VisApunte, but only while no plug-in
    ''' screen is open.
    ''' </summary>
    Private Sub _gridKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        If Me.PlugInPantallaAbierta = False Then
            If e.Modifiers = Keys.None Then
                Select Case e.KeyCode
                    Case Keys.Enter
                        If Me._grdNotificaciones.ActiveRow IsNot Nothing Then
                            'Lanzo con el apunte actual!
                            Me._CDSEnviar(enCDS.VisApunte, CType(Me._grdNotificaciones.ActiveRow.Tag, ApunteEntity), True)
                        End If

                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the active row, not e.Row; the double-click is expected to have activated the clicked
    ''' row already.
    ''' </summary>
    Private Sub _gridDoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs)
        If Me.PlugInPantallaAbierta = False Then
            If Me._grdNotificaciones.ActiveRow IsNot Nothing Then
                'Lanzo con el apunte actual!
                Me._CDSEnviar(enCDS.VisApunte, CType(Me._grdNotificaciones.ActiveRow.Tag, ApunteEntity), True)
            End If
        End If
    End Sub

#End Region


    ''' <summary>
    ''' Builds the main grid layout: binds a new UltraDataSource, declares its nine data columns
    ''' (bitmaps for the three icon columns, strings for the rest) and adds a grid column of the
    ''' same key for each, registering every one with a freshly created column chooser. IsLoading is
    ''' held True meanwhile so tool updates are skipped.
    ''' </summary>
    Private Sub InicializarGridColumnasNotificaciones()
        Dim ultg As UltraGridBand = Nothing


        ultg = Me._grdNotificaciones.DisplayLayout.Bands(0)

        'Inicilizo
        Me.IsLoading = True      'like as true

        'Si las columnas estan cargadas en el configurador de columnas, limpio el configurador(no se puede deshacer)
        Me._selectorColumnaNotificaciones.Clear()

        'Limpio el sellector de columnas
        Me._selectorColumnaNotificaciones = New SelectorColumna(Me._grdNotificaciones)

        ' A new data source replaces any earlier one; the fill later casts DataSource back to
        ' UltraDataSource, so it must stay of this type.
        Dim uds As New Infragistics.Win.UltraWinDataSource.UltraDataSource
        Me._grdNotificaciones.DataSource = uds


        Dim colunm As UltraGridColumn = Nothing

        ' Begin/EndInit on both grid and source batch the column changes into one layout pass.
        CType(Me._grdNotificaciones, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(uds, System.ComponentModel.ISupportInitialize).BeginInit()

        'Nuevas columnas para el data source
        uds.Band.Columns.Add(COLN_TipoApunte, GetType(System.Drawing.Bitmap))
        uds.Band.Columns.Add(COLN_Entidad, GetType(System.Drawing.Bitmap))

        uds.Band.Columns.Add(COLN_Estatus, GetType(System.Drawing.Bitmap))
        uds.Band.Columns.Add(COLN_Fecha, GetType(System.String))

        uds.Band.Columns.Add(COLN_ClienteProveedor, GetType(System.String))

        uds.Band.Columns.Add(COLN_Concepto, GetType(System.String))
        uds.Band.Columns.Add(COLN_Saldo, GetType(System.String))

        uds.Band.Columns.Add(COLN_NroFactura, GetType(System.String))
        uds.Band.Columns.Add(COLN_Notas, GetType(System.String))

        ' The icon columns start at a fixed 45 pixels; LlevarEstiloTexto later resizes them to the
        ' header height.
        colunm = New UltraGridColumn(COLN_TipoApunte)
        colunm.CellAppearance.ImageHAlign = Infragistics.Win.HAlign.Center
        colunm.Header.Appearance.ImageHAlign = Infragistics.Win.HAlign.Center
        colunm.Header.Appearance.Image = Nothing
        colunm.Header.Appearance.ImageAlpha = Infragistics.Win.Alpha.UseAlphaLevel 'necesesario !
        colunm.CellAppearance.ImageAlpha = Infragistics.Win.Alpha.UseAlphaLevel 'necesesario !
        colunm.Header.VisiblePosition = 0
        colunm.LockedWidth = True
        colunm.Width = 45
        colunm.MinWidth = 45
        colunm.MaxWidth = 45
        colunm.SortIndicator = SortIndicator.None
        ultg.Columns.AddRange(New Object() {colunm})
        Call Me._selectorColumnaNotificaciones.AddGridColumnToSelector(colunm.Key, String.Empty)

        colunm = New UltraGridColumn(COLN_Entidad)
        colunm.CellAppearance.ImageHAlign = Infragistics.Win.HAlign.Center
        colunm.Header.Appearance.ImageHAlign = Infragistics.Win.HAlign.Center
        colunm.Header.Appearance.Image = Nothing
        colunm.Header.Appearance.ImageAlpha = Infragistics.Win.Alpha.UseAlphaLevel 'necesesario !
        colunm.CellAppearance.ImageAlpha = Infragistics.Win.Alpha.UseAlphaLevel 'necesesario !
        colunm.Header.VisiblePosition = 1
        colunm.LockedWidth = True
        colunm.Width = 45
        colunm.MinWidth = 45
        colunm.MaxWidth = 45
        colunm.SortIndicator = SortIndicator.None
        ultg.Columns.AddRange(New Object() {colunm})
        Call Me._selectorColumnaNotificaciones.AddGridColumnToSelector(colunm.Key, String.Empty)

        colunm = New UltraGridColumn(COLN_Estatus)
        colunm.CellAppearance.ImageHAlign = Infragistics.Win.HAlign.Center
        colunm.Header.Appearance.ImageHAlign = Infragistics.Win.HAlign.Center
        colunm.Header.Appearance.Image = Nothing
        colunm.Header.Appearance.ImageAlpha = Infragistics.Win.Alpha.UseAlphaLevel 'necesesario !
        colunm.CellAppearance.ImageAlpha = Infragistics.Win.Alpha.UseAlphaLevel 'necesesario !
        colunm.Header.VisiblePosition = 2
        colunm.LockedWidth = True
        colunm.Width = 45
        colunm.MinWidth = 45
        colunm.MaxWidth = 45
        colunm.SortIndicator = SortIndicator.None
        ultg.Columns.AddRange(New Object() {colunm})
        Call Me._selectorColumnaNotificaciones.AddGridColumnToSelector(colunm.Key, String.Empty)

        ' The date is stored as short text, so sorting relies on the SortParaFechaTag comparer
        ' that the fill installs, which compares the Date Tag.
        colunm = New UltraGridColumn(COLN_Fecha)
        colunm.Header.VisiblePosition = 3
        colunm.Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        colunm.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        colunm.Width = 100
        colunm.MinWidth = 100
        colunm.MaxWidth = 100
        colunm.LockedWidth = True
        colunm.SortIndicator = SortIndicator.None
        ultg.Columns.AddRange(New Object() {colunm})
        Call Me._selectorColumnaNotificaciones.AddGridColumnToSelector(colunm.Key, String.Empty)
        Me._grdNotificaciones.DisplayLayout.Bands(0).ScrollTipField = colunm.Key 'el de orden actual!

        colunm = New UltraGridColumn(COLN_ClienteProveedor)
        colunm.Header.VisiblePosition = 4
        colunm.Width = 100
        colunm.MinWidth = 20
        colunm.Hidden = False
        colunm.SortIndicator = SortIndicator.None
        ultg.Columns.AddRange(New Object() {colunm})
        Call Me._selectorColumnaNotificaciones.AddGridColumnToSelector(colunm.Key, String.Empty)


        colunm = New UltraGridColumn(COLN_Concepto)
        colunm.Header.VisiblePosition = 5
        colunm.Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        colunm.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        colunm.Width = 170
        colunm.MinWidth = 20
        colunm.SortIndicator = SortIndicator.None
        ultg.Columns.AddRange(New Object() {colunm})
        Call Me._selectorColumnaNotificaciones.AddGridColumnToSelector(colunm.Key, String.Empty)

        colunm = New UltraGridColumn(COLN_Saldo)
        colunm.Header.VisiblePosition = 6
        colunm.Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        colunm.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
        colunm.Width = 100
        colunm.MinWidth = 20
        colunm.SortIndicator = SortIndicator.None
        ultg.Columns.AddRange(New Object() {colunm})
        Call Me._selectorColumnaNotificaciones.AddGridColumnToSelector(colunm.Key, String.Empty)


        ' Invoice number and notes start hidden; users can show them through the column chooser.
        colunm = New UltraGridColumn(COLN_NroFactura)
        colunm.Header.VisiblePosition = 7
        colunm.Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Left
        colunm.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Left
        colunm.Width = 100
        colunm.MinWidth = 20
        colunm.Hidden = True
        colunm.SortIndicator = SortIndicator.None
        ultg.Columns.AddRange(New Object() {colunm})
        Call Me._selectorColumnaNotificaciones.AddGridColumnToSelector(colunm.Key, String.Empty)


        colunm = New UltraGridColumn(COLN_Notas)
        colunm.Header.VisiblePosition = 8
        colunm.Width = 150
        colunm.MinWidth = 20
        colunm.Hidden = True
        colunm.SortIndicator = SortIndicator.None
        ultg.Columns.AddRange(New Object() {colunm})
        Call Me._selectorColumnaNotificaciones.AddGridColumnToSelector(colunm.Key, String.Empty)

        CType(uds, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._grdNotificaciones, System.ComponentModel.ISupportInitialize).EndInit()

        'Finalizo la carga
        Me.IsLoading = False     'like as false!

    End Sub

    ''' <summary>
    ''' Rebuilds the main grid from _colApunteConNotificacion for the checked periods and sums the
    ''' totals. With bEvitarReseleccionarActivo True and no explicit id, the active entry's Idapunte
    ''' is remembered and that row is activated again; otherwise the first row becomes active. An id
    ''' of 0 or more passed in is matched whatever the flag.
    ''' </summary>
    Private Sub ActualizarDataDelGridNotificaciones(ByVal bEvitarReseleccionarActivo As Boolean, Optional ByVal iActivoItemID As Integer = -1)

        Dim apunte As ApunteEntity = Nothing
        Dim rowActivo As UltraGridRow = Nothing
        Dim dCobrosTotales As Double = -1
        Dim dPagosTotales As Double = -1
        Dim dCajaTotal As Double = -1
        Dim dBancoTotal As Double = -1

        ' Nine slots, one per data column in Columns.Add order, reused for every row.
        Dim aobjRow(8) As Object
        Dim empresa As EmpresaEntity = Nothing
        Dim empresaSeleccionada As EmpresaSeleccionada = Nothing
        Dim usuario As UsuarioEntity = Nothing
        Dim usuarioC As UsuarioConectado = Nothing

        Dim simpleitem As SimpleItemCheckList = Nothing

        'variables del proceso
        Dim dtFechaDesde As Date = Nothing
        Dim dtFechaHasta As Date = Nothing
        Dim listaApuntesNotificados As Collections.Generic.List(Of Integer) = Nothing
        Dim itl As GTAccesoCapaDatosSoporte.enDBApunteEstatus = enDBApunteEstatus.Previsto
        Dim iconIDTipo As enIconIDTipo = CType(1, enIconIDTipo)
        Dim iApunteEntidadDestinoUniqueID As Integer = -1
        Dim iRecorro As Integer = -1
        Dim iClienteProveedor As Integer = -1
        'forazndo bandera
        Dim row As Infragistics.Win.UltraWinGrid.UltraGridRow = Nothing

        Dim lsFechasPeriodosElegidos As System.Collections.Generic.List(Of SoporteNotificaciones.FechasPeriod) = Nothing

        'Inicilizo
        Me.IsLoading = True      'like as true

        'Quiereguardar el activo? Si se lo he marcado con el parametro y el grid tiene un activo
        If bEvitarReseleccionarActivo AndAlso Not Me._grdNotificaciones.ActiveRow Is Nothing And iActivoItemID < 0 Then
            iActivoItemID = CType(Me._grdNotificaciones.ActiveRow.Tag, ApunteEntity).Idapunte
        End If

        'Prepara
        empresaSeleccionada = SistemaPreferencias.EmpresaSeleccionada
        empresa = SistemaPreferencias.EmpresaSeleccionada.Empresa
        usuarioC = SistemaPreferencias.UsuarioConectado
        usuario = SistemaPreferencias.UsuarioConectado.Usuario

        'Obtener las cuentas que muestro
        lsFechasPeriodosElegidos = New Collections.Generic.List(Of SoporteNotificaciones.FechasPeriod)
        ' Totals restart at zero, so an empty period selection yields a row of zeros in the totals
        ' grid.
        dCobrosTotales = 0
        dPagosTotales = 0
        dCajaTotal = 0
        dBancoTotal = 0

        'Inicio
        Me._grdNotificaciones.BeginUpdate()
        CType(Me._grdNotificaciones.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Clear()
        Me._grdNotificaciones.DisplayLayout.Bands(0).Columns(COLN_TipoApunte).SortComparer = New SortParaIntegerTag()
        Me._grdNotificaciones.DisplayLayout.Bands(0).Columns(COLN_Entidad).SortComparer = New SortParaIntegerTag()
        Me._grdNotificaciones.DisplayLayout.Bands(0).Columns(COLN_Estatus).SortComparer = New SortParaIntegerTag()
        Me._grdNotificaciones.DisplayLayout.Bands(0).Columns(COLN_Fecha).SortComparer = New SortParaFechaTag()
        Me._grdNotificaciones.DisplayLayout.Bands(0).Columns(COLN_Saldo).SortComparer = New SortParaDoubleTag()


        ' With nothing checked the grid stays empty and no entries are read.
        If Me.cbcPeriodo.CheckedItems.Count > 0 Then

            ' Each checked item becomes a range running from its first-day Date to the last day
            ' that PeriodoInfo computes from the company's initial period date.
            For Each simpleitem In Me.cbcPeriodo.CheckedItems

                dtFechaDesde = CType(simpleitem.ItemTag, Date)
                dtFechaHasta = PeriodoInfo.ObtenerPeriodoUltimoDia(dtFechaDesde, empresa.FechaPeriodoInicialEmpresa)

                lsFechasPeriodosElegidos.Add(New GTAccesoCapaDatosSoporte.SoporteNotificaciones.FechasPeriod(dtFechaDesde, dtFechaHasta))
            Next
            ' Returns indices into _colApunteConNotificacion for the entries falling in the chosen
            ' ranges; these are used as positions at the next lookup.
            listaApuntesNotificados = GTAccesoCapaDatosSoporte.SoporteNotificaciones.ObtenerApuntesConNotificaciones(Me._colApunteConNotificacion, lsFechasPeriodosElegidos)

            For Each iRecorro In listaApuntesNotificados

                apunte = Me._colApunteConNotificacion(iRecorro)

                'importes
                Select Case apunte.IdapunteTipo
                    Case enDBApunteTipo.Pagos
                        ' Payments add to the payment total and subtract from the bank or cash
                        ' balance of their destination; collections add to both. A collection of
                        ' 100 to a bank and a payment of 40 from a cash box give collections 100,
                        ' payments 40, bank 100 and cash -40.
                        dPagosTotales += apunte.SaldoApunte

                        Select Case apunte.EntidadDestino.IdentidadTipo
                            Case enDBEntidadTipo.Banco : dBancoTotal -= apunte.SaldoApunte
                            Case enDBEntidadTipo.Caja : dCajaTotal -= apunte.SaldoApunte
                        End Select
                    Case enDBApunteTipo.Cobros
                        dCobrosTotales += apunte.SaldoApunte

                        Select Case apunte.EntidadDestino.IdentidadTipo
                            Case enDBEntidadTipo.Banco : dBancoTotal += apunte.SaldoApunte
                            Case enDBEntidadTipo.Caja : dCajaTotal += apunte.SaldoApunte
                        End Select
                End Select


                ' The icon type is kept in a local because it is later stored in the cell Tag,
                ' which LlevarTexto and LlevarEstiloTexto read.
                iconIDTipo = GTAyudaDeIconos.IconoParaGrid.ObtenerIconoIDTipoParaApunte(apunte)
                aobjRow(0) = IconoParaGrid.ObtenerIconoParaApunteTipo(iconIDTipo, SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)
                aobjRow(1) = IconoParaGrid.ObtenerIconoParaEntidad(apunte.EntidadDestino, SistemaPreferencias.UsuarioConectado.AlturaDeLaFila, 2)

                Select Case apunte.EntidadDestino.IdentidadTipo
                    Case enDBEntidadTipo.Banco
                        ' Bank entities are tagged 1000 plus their sequence and cash entities 2000
                        ' plus theirs, so sorting the entity column by Tag lists banks before cash
                        ' boxes in sequence order, as long as the sequence stays below 1000.
                        iApunteEntidadDestinoUniqueID = 1000 + apunte.EntidadDestino.SecuenciaEntidad
                    Case enDBEntidadTipo.Caja
                        iApunteEntidadDestinoUniqueID = 2000 + apunte.EntidadDestino.SecuenciaEntidad
                End Select

                itl = CType(apunte.IdapunteEstatus, enDBApunteEstatus)
                aobjRow(2) = IconoParaGrid.ObtenerIconoParaApunteEstatus(itl, SistemaPreferencias.UsuarioConectado.AlturaDeLaFila)
                ' The cell shows the short date text; the full Date goes into the Fecha Tag below
                ' for sorting and the long-date tooltip.
                aobjRow(3) = CalendarioInfo.ObtenerFechaCorto(apunte.FechaApunte)

                'CRG
                iClienteProveedor = -1
                'facturas
                Select Case apunte.IdapunteTipo
                    'cobros y traslados a banco y forzadooo caja!!
                    Case enDBApunteTipo.Cobros
                        ' A collection shows its client's name and keeps the client id; without a
                        ' client a placeholder text is shown.
                        If apunte.TestCurrentFieldValueForNull(ApunteFieldIndex.Idcliente) = False Then
                            aobjRow(4) = apunte.Cliente.NombreCliente
                            iClienteProveedor = apunte.Idcliente.Value
                        Else
                            aobjRow(4) = "<< " + SoporteDeIdiomas.TomarTexto(10044) + " >>"
                        End If
                        'pagos y traslado de caja
                    Case enDBApunteTipo.Pagos
                        If apunte.TestCurrentFieldValueForNull(ApunteFieldIndex.Idproveedor) = False Then
                            aobjRow(4) = apunte.Proveedor.NombreProveedor
                            iClienteProveedor = apunte.Idproveedor.Value
                        Else
                            aobjRow(4) = "<< " + SoporteDeIdiomas.TomarTexto(10045) + " >>"
                        End If
                        'caja
                    Case enDBApunteTipo.TraCajaABancoYApuntesDeUnProyecto
                        aobjRow(4) = "<< " + SoporteDeIdiomas.TomarTexto(10046) + " >>"
                        'caja
                    Case enDBApunteTipo.Seguro
                        aobjRow(4) = "<< " + SoporteDeIdiomas.TomarTexto(10047) + " >>"
                        'banco
                    Case enDBApunteTipo.TraBancoDeCobros
                        aobjRow(4) = "<< " + SoporteDeIdiomas.TomarTexto(10048) + " >>"
                End Select

                ' Applied after the Select, so these checks decide the final text for the listed
                ' types. For a payment without a provider, the placeholder is written here only
                ' when the company does not require client and provider on entries.
                If apunte.IdapunteTipo = enDBApunteTipo.Pagos Then
                    If apunte.TestCurrentFieldValueForNull(ApunteFieldIndex.Idproveedor) = False Then
                        aobjRow(4) = apunte.Proveedor.NombreProveedor
                    Else
                        'si es una factura forzad enotoir el tema de las facturas de caja a banco
                        If apunte.TestCurrentFieldValueForNull(ApunteFieldIndex.Idproveedor) And SistemaPreferencias.EmpresaSeleccionada.ParametroClienteYProveedorObligatorioParaApuntes = False Then
                            aobjRow(4) = "<< " + SoporteDeIdiomas.TomarTexto(10045) + " >>"
                        End If
                    End If
                End If
                If apunte.IdapunteTipo = enDBApunteTipo.TraCajaABancoYApuntesDeUnProyecto Then
                    aobjRow(4) = "<< " + SoporteDeIdiomas.TomarTexto(10046) + " >>"
                End If
                If apunte.IdapunteTipo = enDBApunteTipo.Seguro Then
                    aobjRow(4) = "<< " + SoporteDeIdiomas.TomarTexto(10047) + " >>"
                End If
                If apunte.IdapunteTipo = enDBApunteTipo.TraBancoDeCobros Then
                    aobjRow(4) = "<< " + SoporteDeIdiomas.TomarTexto(10048) + " >>"
                End If

                ' A concept that is empty or only blanks shows "-".
                If apunte.ConceptoApunte.Trim.Length = 0 Then
                    aobjRow(5) = "-"
                Else
                    aobjRow(5) = apunte.ConceptoApunte
                End If

                If apunte.ConceptoApunte.Trim.Length = 0 Then
                    aobjRow(5) = "-"
                Else
                    aobjRow(5) = apunte.ConceptoApunte
                End If

                Select Case apunte.IdapunteTipo
                    ' Payments and decrements are shown negated, as on the desktop. Other types show
                    ' their amount as it is.
                    Case enDBApunteTipo.Cobros : aobjRow(6) = PresentacionNumeros.GetDoubleAsMoneyString(apunte.SaldoApunte)
                    ' A payment with SaldoApunte 40 shows the money text of -40, and the Saldo Tag
                    ' below is set to -40 so that sorting and colouring follow the sign that is
                    ' shown.
                    Case enDBApunteTipo.Pagos, enDBApunteTipo.DecrementoCajaOBanco : aobjRow(6) = PresentacionNumeros.GetDoubleAsMoneyString(-apunte.SaldoApunte)
                    Case Else : aobjRow(6) = PresentacionNumeros.GetDoubleAsMoneyString(apunte.SaldoApunte)
                End Select
                ' Missing or empty invoice numbers and notes show "-".
                If apunte.TestCurrentFieldValueForNull(ApunteFieldIndex.FacturaApunte) Or apunte.FacturaApunte.Length = 0 Then
                    aobjRow(7) = "-"
                Else
                    aobjRow(7) = apunte.FacturaApunte
                End If
                If apunte.TestCurrentFieldValueForNull(ApunteFieldIndex.NotasApunte) Or apunte.NotasApunte.Length = 0 Then
                    aobjRow(8) = "-"
                Else
                    aobjRow(8) = apunte.NotasApunte
                End If

                CType(Me._grdNotificaciones.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Add(aobjRow)

                ' The row just added is taken as the last one in Rows; its Tags are set here
                ' because the sort comparers, the text and style passes and the open-entry
                ' handlers all read them.
                row = Me._grdNotificaciones.Rows(Me._grdNotificaciones.Rows.Count - 1)
                row.Tag = apunte
                row.Cells(COLN_TipoApunte).Tag = iconIDTipo
                row.Cells(COLN_Entidad).Tag = iApunteEntidadDestinoUniqueID
                row.Cells(COLN_Estatus).Tag = itl
                row.Cells(COLN_Fecha).Tag = apunte.FechaApunte
                row.Cells(COLN_ClienteProveedor).Tag = iClienteProveedor

                ' The entity cell shows only an icon, so its tooltip carries the entity name.
                row.Cells(COLN_Entidad).ToolTipText = apunte.EntidadDestino.NombreEntidad

                Select Case apunte.IdapunteTipo
                    Case enDBApunteTipo.Cobros : row.Cells(COLN_Saldo).Tag = apunte.SaldoApunte : row.Cells(COLN_Saldo).Appearance.ForeColor = CType(IIf(apunte.SaldoApunte >= 0, Color.Black, usuarioC.ColorParaRemanentesNegativos), Color)
                    Case enDBApunteTipo.Pagos, enDBApunteTipo.DecrementoCajaOBanco : row.Cells(COLN_Saldo).Tag = -apunte.SaldoApunte : row.Cells(COLN_Saldo).Appearance.ForeColor = CType(IIf(-apunte.SaldoApunte >= 0, Color.Black, usuarioC.ColorParaRemanentesNegativos), Color)
                    Case Else : row.Cells(COLN_Saldo).Tag = apunte.SaldoApunte : row.Cells(COLN_Saldo).Appearance.ForeColor = CType(IIf(apunte.SaldoApunte >= 0, Color.Black, usuarioC.ColorParaRemanentesNegativos), Color)
                End Select

                ' Remembers the row of the entry that was active before the refill, so it can be
                ' activated again afterwards.
                If apunte.Idapunte = iActivoItemID Then
                    rowActivo = row
                End If
            Next
        End If
        'qeuda guardana el ROW con su cliente proveedor    
        Me._grdNotificaciones.EndUpdate()

        ' Rows were added in collection order; switching the first sorted column's indicator off
        ' and back on applies the user's current sort to the new rows.
        If Me._grdNotificaciones.DisplayLayout.Bands(0).SortedColumns.Count > 0 Then
            Dim sc As Infragistics.Win.UltraWinGrid.UltraGridColumn = Me._grdNotificaciones.DisplayLayout.Bands(0).SortedColumns(0)
            Dim sti As Infragistics.Win.UltraWinGrid.SortIndicator = Me._grdNotificaciones.DisplayLayout.Bands(0).SortedColumns(0).SortIndicator 'Ascending, Descending

            sc.SortIndicator = SortIndicator.None
            sc.SortIndicator = sti
        End If


        ' Restores the remembered row when it is still listed; otherwise the first row becomes
        ' active, and an empty grid has no active row.
        If rowActivo IsNot Nothing Then
            'esta refrescando y hay que poner el activo row
            Me._grdNotificaciones.ActiveRow = rowActivo
        Else
            If Me._grdNotificaciones.Rows.Count > 0 Then
                Me._grdNotificaciones.ActiveRow = Me._grdNotificaciones.Rows(0)
            End If
        End If

        'Finalizo la carga
        Me.IsLoading = False     'like as false!

        ' Runs after IsLoading is cleared; otherwise the update would return at once.
        Call ActualizarHabilitacionYTooltipsParaHerramientas()

        Me.Invalidate()

        ' The totals grid is always refreshed after the list, even when no rows were added, and
        ' then shows zeros.
        Call Me.ActualizarDataDelGridNotificacionesTotal(dCobrosTotales, dPagosTotales, dBancoTotal, dCajaTotal)

    End Sub

#Region " GridNotificacionTotal "

    ''' <summary>
    ''' Builds the one-row totals layout the same way as the main grid, with five right-aligned
    ''' string columns and sorting disabled, since a single row has nothing to sort.
    ''' </summary>
    Private Sub InicializarGridColumsNotificacionesTotal()
        Dim ultg As UltraGridBand = Nothing


        'Configuro
        ultg = Me._grdNotificacionesTotal.DisplayLayout.Bands(0)

        'Inicilizo
        Me.IsLoading = True      'like as true

        'Si las columnas estan cargadas en el configurador de columnas, limpio el configurador(no se puede deshacer)
        Me._selectorColumnaNotificacionesTotal.Clear()

        'Limpio el sellector de columnas
        Me._selectorColumnaNotificacionesTotal = New SelectorColumna(Me._grdNotificacionesTotal)

        Dim uds As New Infragistics.Win.UltraWinDataSource.UltraDataSource
        Me._grdNotificacionesTotal.DataSource = uds


        Dim colunm As UltraGridColumn = Nothing


        CType(Me._grdNotificacionesTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(uds, System.ComponentModel.ISupportInitialize).BeginInit()

        ' This Add order sets the aobjRow slots used by ActualizarDataDelGridNotificacionesTotal:
        ' Cobros 0, Pagos 1, Banco 2, Caja 3, Total 4.
        uds.Band.Columns.Add(COLNT_Cobros, GetType(System.String))
        uds.Band.Columns.Add(COLNT_Pagos, GetType(System.String))
        uds.Band.Columns.Add(COLNT_Banco, GetType(System.String))
        uds.Band.Columns.Add(COLNT_Caja, GetType(System.String))
        uds.Band.Columns.Add(COLNT_Total, GetType(System.String))

        colunm = New UltraGridColumn(COLNT_Cobros)
        colunm.Header.VisiblePosition = 0
        colunm.Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        colunm.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
        colunm.Width = 100
        colunm.MinWidth = 20
        colunm.SortIndicator = SortIndicator.Disabled
        ultg.Columns.AddRange(New Object() {colunm})
        Call Me._selectorColumnaNotificacionesTotal.AddGridColumnToSelector(colunm.Key, String.Empty)

        colunm = New UltraGridColumn(COLNT_Pagos)
        colunm.Header.VisiblePosition = 1
        colunm.Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        colunm.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
        colunm.Width = 100
        colunm.MinWidth = 20
        colunm.SortIndicator = SortIndicator.Disabled
        ultg.Columns.AddRange(New Object() {colunm})
        Call Me._selectorColumnaNotificacionesTotal.AddGridColumnToSelector(colunm.Key, String.Empty)

        colunm = New UltraGridColumn(COLNT_Banco)
        colunm.Header.VisiblePosition = 2
        colunm.Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        colunm.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
        colunm.Width = 100
        colunm.MinWidth = 20
        colunm.SortIndicator = SortIndicator.Disabled
        ultg.Columns.AddRange(New Object() {colunm})
        Call Me._selectorColumnaNotificacionesTotal.AddGridColumnToSelector(colunm.Key, String.Empty)

        colunm = New UltraGridColumn(COLNT_Caja)
        colunm.Header.VisiblePosition = 3
        colunm.Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        colunm.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
        colunm.Width = 100
        colunm.MinWidth = 20
        colunm.SortIndicator = SortIndicator.Disabled
        ultg.Columns.AddRange(New Object() {colunm})
        Call Me._selectorColumnaNotificacionesTotal.AddGridColumnToSelector(colunm.Key, String.Empty)

        colunm = New UltraGridColumn(COLNT_Total)
        colunm.Header.VisiblePosition = 4
        colunm.Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Right
        colunm.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Right
        colunm.Width = 100
        colunm.MinWidth = 20
        colunm.SortIndicator = SortIndicator.Disabled
        ultg.Columns.AddRange(New Object() {colunm})
        Call Me._selectorColumnaNotificacionesTotal.AddGridColumnToSelector(colunm.Key, String.Empty)


        CType(uds, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._grdNotificacionesTotal, System.ComponentModel.ISupportInitialize).EndInit()

        'Finalizo la carga
        Me.IsLoading = False     'like as false!

    End Sub

    ''' <summary>
    ''' Writes one row of money strings. Payments are shown negated, and the total is bank plus
    ''' cash. With collections 100 and payments 40 split as above, the row reads 100, -40, 100, -40,
    ''' 60; any negative figure takes the user's negative colour.
    ''' </summary>
    Private Sub ActualizarDataDelGridNotificacionesTotal(ByVal dCobrosTotales As Double, ByVal dPagosTotales As Double, ByVal dBancoTotal As Double, ByVal dCajaTotal As Double)
        Dim empresa As EmpresaEntity = Nothing
        Dim empresaSeleccionada As EmpresaSeleccionada = Nothing
        Dim usuario As UsuarioEntity = Nothing
        Dim usuarioC As UsuarioConectado = Nothing
        Dim aobjRow(4) As Object
        Dim row As UltraGridRow = Nothing

        'Prepara
        empresaSeleccionada = SistemaPreferencias.EmpresaSeleccionada
        empresa = SistemaPreferencias.EmpresaSeleccionada.Empresa
        usuarioC = SistemaPreferencias.UsuarioConectado
        usuario = SistemaPreferencias.UsuarioConectado.Usuario

        Me._grdNotificacionesTotal.BeginUpdate()
        CType(Me._grdNotificacionesTotal.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Clear()
        aobjRow(0) = PresentacionNumeros.GetDoubleAsMoneyString(dCobrosTotales)
        ' Payments are accumulated as positive amounts, so they are negated here for display, and
        ' the colour test below uses the same negated value.
        aobjRow(1) = PresentacionNumeros.GetDoubleAsMoneyString(-dPagosTotales)
        aobjRow(2) = PresentacionNumeros.GetDoubleAsMoneyString(dBancoTotal)
        aobjRow(3) = PresentacionNumeros.GetDoubleAsMoneyString(dCajaTotal)
        ' The total comes from the bank and cash balances only, so entries whose destination is
        ' neither bank nor cash count in collections or payments but not in the total.
        aobjRow(4) = PresentacionNumeros.GetDoubleAsMoneyString(dBancoTotal + dCajaTotal)
        CType(Me._grdNotificacionesTotal.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Add(aobjRow)

        ' Rows.Clear and a single Add leave exactly one row, which is then coloured cell by cell.
        row = Me._grdNotificacionesTotal.Rows(0)
        row.Cells(COLNT_Cobros).Appearance.ForeColor = CType(IIf(dCobrosTotales >= 0, Color.Black, usuarioC.ColorParaRemanentesNegativos), Color)
        row.Cells(COLNT_Pagos).Appearance.ForeColor = CType(IIf(-dPagosTotales >= 0, Color.Black, usuarioC.ColorParaRemanentesNegativos), Color)
        row.Cells(COLNT_Banco).Appearance.ForeColor = CType(IIf(dBancoTotal >= 0, Color.Black, usuarioC.ColorParaRemanentesNegativos), Color)
        row.Cells(COLNT_Caja).Appearance.ForeColor = CType(IIf(dCajaTotal >= 0, Color.Black, usuarioC.ColorParaRemanentesNegativos), Color)
        row.Cells(COLNT_Total).Appearance.ForeColor = CType(IIf(dBancoTotal + dCajaTotal >= 0, Color.Black, usuarioC.ColorParaRemanentesNegativos), Color)

        Me._grdNotificacionesTotal.EndUpdate()


        ' Forces an immediate repaint so the new totals and colours appear at once.
        Me._grdNotificacionesTotal.Refresh()

    End Sub

#End Region

#End Region

#Region "Clave de activacion"

    ''' <summary>
    ''' Reads the InfoSistema values with ids 5 and 4, and fails at once if either is empty.
    ''' Otherwise it passes the first value and dbCFD to RalvoNia.Lccre.DcrCV, and the second value,
    ''' SistemaPreferencias.FX and dbCFD to EcrCV, which yields strCadenaFinal. The check succeeds
    ''' only when that string equals the first stored value exactly.
    ''' </summary>
    Private Function ComprobarClaveDeActivacion() As Boolean

        Dim bParaNivel As Boolean = True
        Dim sNombreDeEjecutable As String = String.Empty
        Dim sNumeroDeSerie As String = String.Empty
        Dim strFechaUTC As String = String.Empty
        Dim strCadenaFinal As String = String.Empty
        Dim dbCFD As DateTime = Nothing

        sNombreDeEjecutable = Me.ObtenerValorInfoSistema(5)
        sNumeroDeSerie = Me.ObtenerValorInfoSistema(4)
        ' An empty first value gives False without any further call; an empty second value also
        ' gives False.
        If sNombreDeEjecutable.Length > 0 Then
            If sNombreDeEjecutable.Length = 0 Or sNumeroDeSerie.Length = 0 Then
                bParaNivel = False
            Else
                strFechaUTC = AlroVio.SistemaPreferencias.FX


                RalvoNia.Lccre.DcrCV(sNombreDeEjecutable, dbCFD)
                RalvoNia.Lccre.EcrCV(sNumeroDeSerie, strFechaUTC, dbCFD, strCadenaFinal)

                If strCadenaFinal <> sNombreDeEjecutable Then
                    bParaNivel = False
                Else
                    bParaNivel = True
                End If
            End If
        Else
            bParaNivel = False
        End If

        ' The result is stored in _usuarioTienePermisoParaNivel by the ActAL and full-reload
        ' handlers.
        ComprobarClaveDeActivacion = bParaNivel

    End Function

    ''' <summary>
    ''' Looks up the InfoSistema row whose id equals the argument and returns its value. Zero rows
    ''' or more than one row both return an empty string, which ComprobarClaveDeActivacion treats as
    ''' failure.
    ''' </summary>
    Private Function ObtenerValorInfoSistema(ByVal iIdInfoSistema As Integer) As String

        Dim infosistema As InfoSistemaCollection = Nothing
        Dim filtro As SD.LLBLGen.Pro.ORMSupportClasses.IPredicateExpression = Nothing

        filtro = New SD.LLBLGen.Pro.ORMSupportClasses.PredicateExpression

        filtro.Add(New SD.LLBLGen.Pro.ORMSupportClasses.FieldCompareValuePredicate(InfoSistemaFields.IdinfoSistema, SD.LLBLGen.Pro.ORMSupportClasses.ComparisonOperator.Equal, iIdInfoSistema))

        infosistema = New InfoSistemaCollection
        ' Runs the filtered query against the data layer each time it is called; nothing is cached
        ' between calls.
        infosistema.GetMulti(filtro)
        If infosistema.Count = 1 Then
            Return infosistema(0).ValorInfoSistema
        Else
            Return String.Empty
        End If

    End Function

#End Region

End Class
