' Builds and switches the option panels of a treasury report form, one panel per report, and keeps
' the form's layout and required-field marks in step with the choice. Choosing a report calls
' LlevarActualReporte. It shows the new panel and initialises it on first display, hides and
' clears the old one, records the shown panel in _panActual, then places the orientation and
' negative-colour combos below that panel and resizes the form. The detailed-entities panel gets
' its period, client, supplier and view-type lists here, and its period choice moves the rows
' beneath it. The client and supplier check handlers act at any time, while every other event
' handler here acts only once EsInitializado is true.
Imports Microsoft.VisualBasic.Compatibility

Imports System.Globalization.CultureInfo
Imports System.Threading.Thread

Imports System.Drawing.Color

Imports MitaVo.SoporteDeIdiomas
Imports DorraVik
Imports RalvoNia.PreferenciasGlobales

Imports AlroVio

Imports MimeNix
Imports RalvoNia
Imports RalvoNia.AyudaEstaticaGeneral
Imports TelsaTra.MetodosReutilizables
Imports RalvoNia.PeriodoInfo

Imports QuameDor
Imports QuameDor.ValvitixConfigurarValidacion.AttributeConfigurarCampo
Imports QuameDor.RequeridoAttrValidacion
Imports QuameDor.EntidadActualValidacion

Imports GTAccesoCapaDatos.EntityFieldsFactory
Imports GTAccesoCapaDatos.DAODataFindHelper

Imports CysaTo.EntityClasses
Imports CysaTo.CollectionClasses
Imports CysaTo.HelperClasses

Imports GTAccesoCapaDatosSoporte

Imports GTExportarImportar
Imports System.Drawing.Printing

Imports System.Drawing

Imports CysaTo
Imports GTAccesoCapaDatos.DAOFactory
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports SD.LLBLGen.Pro.LinqSupportClasses
Imports SD.LLBLGen.Pro.QuerySpec

Imports GTReportes
Imports PerpetuumSoft.Reporting
Imports PerpetuumSoft.Reporting.Export.Pdf


Partial Public Class frmReporteTesoreria
    Inherits frmBase

#Region "Inicializacion y llevar de los combos principales"
    ''' <summary>
    ''' Fills the detailed-entities period combo with one entry per accounting year, running from
    ''' the historic years before the current one to the years in study after it. It then selects
    ''' the year that starts on _tesoreriaPeriodo.FechaPeriodoInicialDia. Before the loop it adds
    ''' one leading entry built from the starting values, nPeriodo -1 and an unset date, with its
    ''' last argument True where every year entry passes False.
    ''' </summary>
    Private Sub InicializarEntidadesDetalladoPeriodo()
        ' Both counts are replaced from the selected company before the loop reads them.
        Dim nroPeriodosEjercicioHistorico As Integer = -1
        Dim nroPeriodosEnEstudio As Integer = -1

        Dim periodoFechaInicial As Date = Nothing
        Dim periodoFechaPresentacion As Date = Nothing
        Dim periodoFechaTermino As Date = Nothing

        Dim periodoTexto As String = String.Empty

        Dim empresaActual As EmpresaSeleccionada = Nothing
        Dim empresaEntidad As EmpresaEntity = Nothing

        Dim nPeriodo As Integer = -1
        ' periodoAjuste stays -1 unless a listed year matches, and the check after EndUpdate
        ' relies on that to skip the selection.
        Dim periodoAjuste As Integer = -1

        With cboEntidadesDetalladoPeriodo
            ' Redraw work is held off while the list is rebuilt and resumed by EndUpdate after the
            ' loop. Clear comes first, so calling this again replaces the entries rather than
            ' adding to them.
            .BeginUpdate()
            .Clear()

            'Inicializamos la informacion de los periodos
            empresaActual = SistemaPreferencias.EmpresaSeleccionada
            ' The same selected company is read twice: empresaActual supplies the opening-balance
            ' date used as the lower limit, and empresaEntidad supplies the year counts and the
            ' start date.
            empresaEntidad = SistemaPreferencias.EmpresaSeleccionada.Empresa
            ' The loop runs from minus the historic count to the in-study count inclusive, so 2
            ' historic and 1 in study give nPeriodo -2, -1, 0 and 1, four candidate years before
            ' filtering.
            nroPeriodosEjercicioHistorico = empresaEntidad.PeriodosHistoricosEmpresa
            nroPeriodosEnEstudio = empresaEntidad.PeriodosEnEstudioEmpresa
            ' Only the month and day of this date are used; its year is ignored, and each year's
            ' start is rebuilt from today's year plus nPeriodo.
            periodoFechaInicial = empresaEntidad.FechaPeriodoInicialEmpresa

            'Llenamos la informacion de los items detallados
            .AgregarItem(New SimpleItem(10036, TomarTexto(10036), nPeriodo, periodoFechaPresentacion, True))
            ' Each pass builds one accounting year from nPeriodo. Negative values are historic
            ' years and positive values are years in study, counted from the year that contains
            ' today.
            For nPeriodo = -nroPeriodosEjercicioHistorico To nroPeriodosEnEstudio
                ' The year containing today starts this calendar year once today has reached the
                ' start month and day, and last calendar year otherwise. With a start of 1 April
                ' and today 15 March of year Y, nPeriodo 0 gives 1 April of Y-1; with today 10 May
                ' it gives 1 April of Y.
                If periodoFechaInicial.Month < Date.Today.Month Or (periodoFechaInicial.Month = Date.Today.Month And periodoFechaInicial.Day <= Date.Today.Day) Then
                    ' Adding nPeriodo to today's year moves whole years: with a start of 1 April
                    ' and today 10 May of Y, nPeriodo -2 gives 1 April of Y-2 and nPeriodo 1 gives
                    ' 1 April of Y+1.
                    periodoFechaPresentacion = New Date(Date.Today.Year + nPeriodo, periodoFechaInicial.Month, periodoFechaInicial.Day)
                Else
                    ' The extra minus one shifts every year back together, so with today 15 March
                    ' of Y, nPeriodo 1 gives 1 April of Y, the year after the one containing
                    ' today.
                    periodoFechaPresentacion = New Date(Date.Today.Year + nPeriodo - 1, periodoFechaInicial.Month, periodoFechaInicial.Day)
                End If
                ' The year ends the day before the next start, so a year starting 1 April of Y
                ' runs to 31 March of Y+1.
                periodoFechaTermino = periodoFechaPresentacion.AddYears(1).AddDays(-1)

                'Solo agregamos el nuevo periodo
                If periodoFechaTermino > empresaActual.FechaSaldoInicial Then
                    ' Years ending on or before the company's opening-balance date are skipped.
                    ' With an opening balance of 31 December of Y, a year ending 31 March of Y is
                    ' left out while one ending 31 March of Y+1 is listed.
                    periodoTexto = PeriodoInfo.ObtenerPeriodoPresentacionLargo(periodoFechaPresentacion)

                    'El .Item(0) no se pone como seleccionado
                    If periodoFechaPresentacion = _tesoreriaPeriodo.FechaPeriodoInicialDia Then
                        ' AgregarItem returns the new entry's index, which is kept only for the
                        ' year whose start matches the treasury period's first day. The index
                        ' counts the leading entry, so the first year listed sits at 1.
                        periodoAjuste = .AgregarItem(New SimpleItem(-1, periodoTexto, nPeriodo, periodoFechaPresentacion, False))
                    Else
                        .AgregarItem(New SimpleItem(-1, periodoTexto, nPeriodo, periodoFechaPresentacion, False))
                    End If
                End If
            Next nPeriodo
            .EndUpdate()
            ' When no listed year matches, no selection is set here.
            If periodoAjuste > -1 Then
                ' The index is applied only once the list is complete and redrawing has resumed.
                .SelectedIndex = periodoAjuste
            End If
        End With

    End Sub

    ''' <summary>
    ''' Fills the detailed-entities client checklist for the selected company: one bracketed entry
    ''' first, then one row per client from SoporteClientes.ObtenerClientes, each added with its
    ''' last argument True. An empty client collection leaves only the bracketed entry.
    ''' </summary>
    Private Sub InicializarEntidadesDetalladoClientes()
        Dim clientes As ClienteCollection = Nothing
        Dim cliente As ClienteEntity = Nothing

        'Inicializamos propiedades
        cbcEntidadesDetalladoClientes.NingunItemSeleccionadoText = "(" & TomarTexto(17002) & ")"
        cbcEntidadesDetalladoClientes.NroItemsMostrar = 8

        With cbcEntidadesDetalladoClientes
            .BeginUpdate()

            ' Clearing first makes a repeated call replace the rows instead of appending a second
            ' set.
            .Clear()
            .ItemTodosMostrar = True
            clientes = SoporteClientes.ObtenerClientes(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, False)
            ' The bracketed entry carries -99 instead of a client id, keeping it apart from the
            ' client rows that follow.
            .AgregarItem(New SimpleItemCheckList(36600, "[" & TomarTexto(36600) & "]", -99, True))
            For Each cliente In clientes
                ' Client rows all share ItemID -1, so a client is identified by the third
                ' argument, its Idcliente, not by ItemID.
                .AgregarItem(New SimpleItemCheckList(-1, cliente.NombreCliente, cliente.Idcliente, True))
            Next cliente
            .EndUpdate()
        End With
    End Sub

    ''' <summary>
    ''' Mirrors the client list for the suppliers of the selected company. It uses
    ''' SoporteProveedores.ObtenerProveedores, a bracketed entry with text 62600, and each
    ''' supplier's Idproveedor as the row value; an empty collection leaves only the bracketed
    ''' entry.
    ''' </summary>
    Private Sub InicializarEntidadesDetalladoProveedores()
        Dim proveedores As ProveedorCollection = Nothing
        Dim proveedor As ProveedorEntity = Nothing

        'Inicializamos propiedades
        cbcEntidadesDetalladoProveedores.NingunItemSeleccionadoText = "(" & TomarTexto(17002) & ")"
        cbcEntidadesDetalladoProveedores.NroItemsMostrar = 8

        With cbcEntidadesDetalladoProveedores
            .BeginUpdate()

            .Clear()
            .ItemTodosMostrar = True
            proveedores = SoporteProveedores.ObtenerProveedores(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, False)
            ' The bracketed entry carries -99 instead of a supplier id, keeping it apart from the
            ' supplier rows that follow.
            .AgregarItem(New SimpleItemCheckList(62600, "[" & TomarTexto(62600) & "]", -99, True))
            For Each proveedor In proveedores
                ' As with clients, ItemID is -1 on every supplier row, and a supplier is found
                ' through Idproveedor.
                .AgregarItem(New SimpleItemCheckList(-1, proveedor.NombreProveedor, proveedor.Idproveedor, True))
            Next proveedor
            .EndUpdate()
        End With
    End Sub

    ''' <summary>
    ''' Re-lays the detailed-entities panel after a period choice. It shows or hides the two
    ''' optional date pickers and stacks the client, supplier, entity and view rows below them, one
    ''' vertical increment apart. It then sets the panel height to its last row, places the shared
    ''' combos under the current panel and resizes the form. All spacing comes from SchemaFuente, so
    ''' the layout follows the active font schema.
    ''' </summary>
    Private Sub LlevarEntidadesDetalladoPeriodo()
        Dim pantallaBorde As Integer = -1

        Dim campoIncrementoVerticalConCabecera As Integer = -1
        Dim botoneHeight As Integer = -1

        Dim campoDistanciaATitulo As Integer = -1
        Dim campoTamano As Integer = -1

        Dim topTemp As Integer = -1

        'Obtenemos el schema de la fuente a ser utilizada
        pantallaBorde = SchemaFuente.PantallaBorde
        ' CampoIncrementoVerticalConCabecera is the step between rows; CampoTamano is used only to
        ' turn that step into the gap under the panel.
        campoIncrementoVerticalConCabecera = SchemaFuente.CampoIncrementoVerticalConCabecera
        botoneHeight = SchemaFuente.BotoneHeight

        'Obtenemos el schema de la campo a ser utilizada
        campoDistanciaATitulo = SchemaFuente.CampoDistanciaATitulo
        campoTamano = SchemaFuente.CampoTamano

        ' A true ItemTag2 shows the optional Desde and Hasta dates. These take one extra row and
        ' push every later row down by one increment. Expects an item to be selected.
        If CBool(cboEntidadesDetalladoPeriodo.SelectedItem.ItemTag2) Then
            'Habilitamos las fechas opcionales
            dtpEntidadesDetalladoFechaInicial.Visible = True
            dtpEntidadesDetalladoFechaUltimo.Visible = True
            With panEntidadesDetallado.PanelBackgroundPaint
                ' The titles are drawn by the panel's background painter, not by the pickers
                ' themselves.
                .LlevarTextoTitulo(dtpEntidadesDetalladoFechaInicial, TomarTexto(12010), False) 'Desde:
                .LlevarTextoTitulo(dtpEntidadesDetalladoFechaUltimo, TomarTexto(12011), False) 'Hasta:
            End With
            ' With CampoDistanciaATitulo 20 and an increment of 30, the first row starts at 80
            ' with the dates shown and at 50 without, so the panel shrinks by 30 when they are
            ' hidden.
            topTemp = campoDistanciaATitulo + campoIncrementoVerticalConCabecera * 2
        Else
            'Deshabilitamos las fechas opcionales
            dtpEntidadesDetalladoFechaInicial.Visible = False
            dtpEntidadesDetalladoFechaUltimo.Visible = False
            With panEntidadesDetallado.PanelBackgroundPaint
                ' Empty titles stop the painter from drawing labels where the hidden pickers sat.
                .LlevarTextoTitulo(dtpEntidadesDetalladoFechaInicial, String.Empty, False)
                .LlevarTextoTitulo(dtpEntidadesDetalladoFechaUltimo, String.Empty, False)
            End With
            topTemp = campoDistanciaATitulo + campoIncrementoVerticalConCabecera
        End If

        'Llevamos las filas restantes
        cbcEntidadesDetalladoClientes.Top = topTemp
        ' Clients take the first row after the dates and suppliers the next, so with topTemp 50
        ' and an increment of 30 they land at 50 and 80, and the entity row at 110.
        cbcEntidadesDetalladoProveedores.Top = topTemp + campoIncrementoVerticalConCabecera

        ' Entity type and entity share one row, as do view type and chart on the row below.
        cbcEntidadesDetalladoEntidadTipo.Top = topTemp + campoIncrementoVerticalConCabecera * 2
        cbcEntidadesDetalladoEntidad.Top = topTemp + campoIncrementoVerticalConCabecera * 2

        ' With the same numbers, the view-type and chart row lands at 140.
        cboEntidadesDetalladoVistaTipo.Top = topTemp + campoIncrementoVerticalConCabecera * 3
        cboEntidadesDetalladoIncluyeChart.Top = topTemp + campoIncrementoVerticalConCabecera * 3

        ' The panel ends at the bottom of the chart row, the last row; a row added after it needs
        ' this line changed.
        panEntidadesDetallado.Height = cboEntidadesDetalladoIncluyeChart.Top + cboEntidadesDetalladoIncluyeChart.Height

        'Llevamos las filas comunes
        cboOrientacion.Top = _panActual.Top + _panActual.Height + (campoIncrementoVerticalConCabecera - campoTamano)
        ' These lines use _panActual, not panEntidadesDetallado, so they follow the resized panel
        ' only when that panel is the one stored in _panActual. The gap is one increment less the
        ' field size: panel top 100, height 170, increment 30 and field size 20 put both combos at
        ' 280.
        cboColoresNegativos.Top = _panActual.Top + _panActual.Height + (campoIncrementoVerticalConCabecera - campoTamano)

        'Llevamos la forma actual
        Me.Height = cboOrientacion.Top + cboOrientacion.Height + botoneHeight + (pantallaBorde * 3)
        Invalidate()

    End Sub

    ''' <summary>
    ''' Fills the view-type combo with General, Diarios, Semanales and Meses, in that order, each
    ''' carrying its enVistaTipo value. It then selects the entry matching _inicialEscritorioView.
    ''' At most one comparison can be true, so ultimoItemSelected is set at most once; Semanales,
    ''' for example, is added at index 2 and selected.
    ''' </summary>
    Private Sub InicializarEntidadesDetalladoVistaTipo()
        Dim ultimoItemSelected As Integer = -1

        With cboEntidadesDetalladoVistaTipo
            .BeginUpdate()
            ' Clear makes a repeated call replace the four entries rather than doubling them.
            .Clear()

            .AgregarItem(New SimpleItem(10037, TomarTexto(10037), enVistaTipo.General))

            ' Only the item matching _inicialEscritorioView records its index for selection.
            If _inicialEscritorioView = enVistaTipo.Diarios Then 'Diarios
                ultimoItemSelected = .AgregarItem(New SimpleItem(10900, TomarTexto(10900), enVistaTipo.Diarios))
            Else
                .AgregarItem(New SimpleItem(10900, TomarTexto(10900), enVistaTipo.Diarios))
            End If

            If _inicialEscritorioView = enVistaTipo.Semanales Then 'Semanales
                ultimoItemSelected = .AgregarItem(New SimpleItem(10901, TomarTexto(10901), enVistaTipo.Semanales))
            Else
                .AgregarItem(New SimpleItem(10901, TomarTexto(10901), enVistaTipo.Semanales))
            End If

            If _inicialEscritorioView = enVistaTipo.Meses Then 'Meses
                ultimoItemSelected = .AgregarItem(New SimpleItem(10903, TomarTexto(10903), enVistaTipo.Meses))
            Else
                .AgregarItem(New SimpleItem(10903, TomarTexto(10903), enVistaTipo.Meses))
            End If

            .EndUpdate()

            ' When _inicialEscritorioView is General or matches none of the three, index 0, the
            ' General item, is selected.
            If ultimoItemSelected >= 0 Then
                .SelectedIndex = ultimoItemSelected
            Else
                .SelectedIndex = 0
            End If
        End With
    End Sub
#End Region

#Region "Manejo de eventos del seleccion de entidades"
    ''' <summary>
    ''' The chosen entry's ItemTag must hold an enReporte value; LlevarActualReporte does the panel
    ''' switch and the form resize.
    ''' </summary>
    Private Sub _cboReportesTesoreriaOnSelectedItemChanged(ByVal sender As GTComboBoxDropDownList, ByVal item As SimpleItem)
        ' Guarded so selection changes made while the form is still being filled do not switch
        ' panels before initialisation ends.
        If EsInitializado Then
            LlevarActualReporte(CType(item.ItemTag, enReporte))
        End If
    End Sub

    ''' <summary>
    ''' Refills an entity list when the entity-type checks change. Among the checked entries, ItemID
    ''' 1 sets contarApuntes and ItemID 2 sets contarCheques; with none checked, both stay False.
    ''' sender.Tag must hold the entity GTComboBoxCheck that LlevarEntidad refills, and the last
    ''' argument passed is True.
    ''' </summary>
    Private Sub _cbcEntidadTipoOnItemCheck(ByVal sender As GTComboBoxCheck, ByVal item As SimpleItemCheckList)
        Dim contarApuntes As Boolean = False
        Dim contarCheques As Boolean = False

        Dim simpleItemCheckListCurrent As SimpleItemCheckList = Nothing

        If EsInitializado Then
            'Recuperamos los items seleccionados
            '===================================
            For Each simpleItemCheckListCurrent In sender.CheckedItems
                ' Only ItemID 1 and 2 count; any other checked item leaves both flags unchanged.
                Select Case simpleItemCheckListCurrent.ItemID
                    Case 1 'Apunte
                        contarApuntes = True
                    Case 2 'Cheque
                        contarCheques = True
                End Select
            Next simpleItemCheckListCurrent

            'Llevamos las entidades
            '======================
            LlevarEntidad(CType(sender.Tag, GTComboBoxCheck), contarApuntes, contarCheques, True)
        End If
    End Sub

    ''' <summary>
    ''' Re-lays the summary panel through LlevarEntidadesSumarialPeriodo when its period changes,
    ''' once the form is initialised.
    ''' </summary>
    Private Sub _cboEntidadesSumarialPeriodoOnSelectedItemChanged(ByVal sender As GTComboBoxDropDownList, ByVal item As SimpleItem)
        If EsInitializado Then
            LlevarEntidadesSumarialPeriodo()
        End If
    End Sub

    Private Sub _cboEntidadesDetalladoPeriodoOnSelectedItemChanged(ByVal sender As GTComboBoxDropDownList, ByVal item As SimpleItem)
        ' Same guard, so filling the period list does not re-lay out the panel before
        ' initialisation ends.
        If EsInitializado Then
            LlevarEntidadesDetalladoPeriodo()
        End If
    End Sub

    ''' <summary>
    ''' Keeps exactly one of the paired client and supplier lists required. contarClientes is true
    ''' when clients are checked or no suppliers are; contarProveedores is true only when suppliers
    ''' are checked and no clients are. So nothing checked makes clients required, only suppliers
    ''' checked makes suppliers required, and both checked makes clients required. The panel titles
    ''' take the same flags.
    ''' </summary>
    Private Sub _cbcClientesOnItemCheck(ByVal sender As GTComboBoxCheck, ByVal item As SimpleItemCheckList)
        Dim contarClientes As Boolean = False
        Dim contarProveedores As Boolean = False

        Dim cbcClientes As GTComboBoxCheck = Nothing
        Dim cbcProveedores As GTComboBoxCheck = Nothing
        Dim panActual As DALNENIAPanelDoubleBuffered = Nothing

        'Preparamos
        '==========
        cbcClientes = sender
        ' Tag must hold the suppliers list and Tag2 the panel that draws both titles; the supplier
        ' handler expects the reverse pairing in its own Tag.
        cbcProveedores = sender.Tag
        panActual = sender.Tag2

        'Recuperamos los items seleccionados
        '===================================
        contarClientes = cbcClientes.CheckedItems.Count > 0 Or cbcProveedores.CheckedItems.Count = 0
        contarProveedores = cbcProveedores.CheckedItems.Count > 0 And cbcClientes.CheckedItems.Count = 0

        'Contruimos la validacion de contar
        '==================================
        CampoValidacionEsRequeridoLlevar(cbcClientes, contarClientes)
        CampoValidacionEsRequeridoLlevar(cbcProveedores, contarProveedores)

        'Llevamos los campos
        '===================
        With panActual.PanelBackgroundPaint
            .LlevarTextoTitulo(cbcClientes, contarClientes)
            .LlevarTextoTitulo(cbcProveedores, contarProveedores)
        End With

        ' The panel is repainted so the new titles drawn by its background painter show at once.
        panActual.Refresh()

    End Sub

    ''' <summary>
    ''' Supplier-side twin of the client handler: sender is the supplier list, sender.Tag the client
    ''' list and sender.Tag2 the shared panel. The flags, validation and titles are computed exactly
    ''' as in the client handler, giving the same one-required rule. Like that handler, it has no
    ''' EsInitializado guard.
    ''' </summary>
    Private Sub _cbcProveedoresOnItemCheck(ByVal sender As GTComboBoxCheck, ByVal item As SimpleItemCheckList)
        Dim contarClientes As Boolean = False
        Dim contarProveedores As Boolean = False

        Dim cbcClientes As GTComboBoxCheck = Nothing
        Dim cbcProveedores As GTComboBoxCheck = Nothing
        Dim panActual As DALNENIAPanelDoubleBuffered = Nothing

        'Preparamos
        '==========
        cbcClientes = sender.Tag
        cbcProveedores = sender
        panActual = sender.Tag2


        'Recuperamos los items seleccionados
        '===================================
        contarClientes = cbcClientes.CheckedItems.Count > 0 Or cbcProveedores.CheckedItems.Count = 0
        contarProveedores = cbcProveedores.CheckedItems.Count > 0 And cbcClientes.CheckedItems.Count = 0

        'Contruimos la validacion de contar
        '==================================
        CampoValidacionEsRequeridoLlevar(cbcClientes, contarClientes)
        CampoValidacionEsRequeridoLlevar(cbcProveedores, contarProveedores)

        'Llevamos los campos
        '===================
        With panActual.PanelBackgroundPaint
            .LlevarTextoTitulo(cbcClientes, contarClientes)
            .LlevarTextoTitulo(cbcProveedores, contarProveedores)
        End With

        panActual.Refresh()

    End Sub
#End Region

#Region "Manejo de mostrar, ocultar y llevar controles"
    ''' <summary>
    ''' Switches the visible report panel. The new panel is shown first, which sets _panActual, and
    ''' the old one is hidden only when the report actually changes. After that, the shared combos
    ''' are placed under _panActual and the form is resized. A value matching no case shows no panel
    ''' and leaves _panActual as it was.
    ''' </summary>
    Private Sub LlevarActualReporte(ByVal nuevoReporte As enReporte)
        Dim pantallaBorde As Integer = -1

        Dim botoneHeight As Integer = -1
        Dim campoIncrementoVerticalConCabecera As Integer = -1
        Dim campoTamano As Integer = -1

        'Obtenemos el schema de la fuente a ser utilizada
        pantallaBorde = SchemaFuente.PantallaBorde
        botoneHeight = SchemaFuente.BotoneHeight
        campoIncrementoVerticalConCabecera = SchemaFuente.CampoIncrementoVerticalConCabecera
        campoTamano = SchemaFuente.CampoTamano

        'Mostramos los paneles
        Select Case nuevoReporte
            Case enReporte.MovimientoDeTesoreria
                ManejarMostrarReporteMovimientosDeTesoreria()
            Case enReporte.PrevisionPagos
                ManejarMostrarReportePrevisionPagos()
            Case enReporte.PrevisionCobros
                ManejarMostrarReportePrevisionCobros()
            Case enReporte.PrevisionesDeTesoreria
                ManejarMostrarReportePrevisionesDeTesoreria()
            Case enReporte.TransferenciaIncrementoDecremento
                ManejarMostrarReporteTransferenciaIncrementoDecremento()
            Case enReporte.ApuntesRechazados
                ManejarMostrarReporteApuntesRechazados()
            Case enReporte.EntidadesSumarial
                ManejarMostrarReporteEntidadesSumarial()
            Case enReporte.EntidadesDetallado
                ManejarMostrarReporteEntidadesDetallado()
        End Select

        'Ocultamos los paneles
        If nuevoReporte <> _actualReporte Then
            Select Case _actualReporte
                Case enReporte.MovimientoDeTesoreria
                    ManejarOcultarReporteMovimientosDeTesoreria()
                Case enReporte.PrevisionPagos
                    ManejarOcultarReportePrevisionPagos()
                Case enReporte.PrevisionCobros
                    ManejarOcultarReportePrevisionCobros()
                Case enReporte.PrevisionesDeTesoreria
                    ManejarOcultarReportePrevisionesDeTesoreria()
                Case enReporte.TransferenciaIncrementoDecremento
                    ManejarOcultarReporteTransferenciaIncrementoDecremento()
                Case enReporte.ApuntesRechazados
                    ManejarOcultarReporteApuntesRechazados()
                Case enReporte.EntidadesSumarial
                    ManejarOcultarReporteEntidadesSumarial()
                Case enReporte.EntidadesDetallado
                    ManejarOcultarReporteEntidadesDetallado()
            End Select
            _actualReporte = CType(nuevoReporte, enReporte)
        End If

        'Llevamos los campos
        cboOrientacion.Top = _panActual.Top + _panActual.Height + (campoIncrementoVerticalConCabecera - campoTamano)
        cboColoresNegativos.Top = _panActual.Top + _panActual.Height + (campoIncrementoVerticalConCabecera - campoTamano)

        'Llevamos la forma actual
        Me.Height = cboOrientacion.Top + cboOrientacion.Height + botoneHeight + (pantallaBorde * 3)
        Invalidate()
    End Sub

    ''' <summary>
    ''' Shows panPrevisionCobros, initialising it on first display when its EsInicializado is false.
    ''' It marks its five fields as required and stores the panel in _panActual for the layout in
    ''' LlevarActualReporte.
    ''' </summary>
    Private Sub ManejarMostrarReportePrevisionCobros()
        'Mostramos los controles
        If Not panPrevisionCobros.EsInicializado Then
            InicializarPrevisionCobros()
        End If

        'Llevamos el error
        CampoValidacionEsRequeridoLlevar(cbcPrevisionCobrosClientes, True)
        CampoValidacionEsRequeridoLlevar(cbcPrevisionCobrosEntidadTipo, True)
        CampoValidacionEsRequeridoLlevar(cbcPrevisionCobrosEntidad, True)
        CampoValidacionEsRequeridoLlevar(cbcPrevisionCobrosEstatus, True)
        CampoValidacionEsRequeridoLlevar(cboPrevisionCobrosIncluyeSumarioEntidades, True)

        panPrevisionCobros.Visible = True
        _panActual = panPrevisionCobros
    End Sub

    ''' <summary>
    ''' Turns off the required mark and blanks the error text of the same five fields before hiding
    ''' panPrevisionCobros, so nothing from this panel stays marked while another report is shown.
    ''' _panActual is not touched here, because the show method that runs before it has already
    ''' replaced it.
    ''' </summary>
    Private Sub ManejarOcultarReportePrevisionCobros()
        'Limpiamos el error
        CampoValidacionEsRequeridoLlevar(cbcPrevisionCobrosClientes, False)
        CampoValidacionSetError(cbcPrevisionCobrosClientes, String.Empty)

        CampoValidacionEsRequeridoLlevar(cbcPrevisionCobrosEntidadTipo, False)
        CampoValidacionSetError(cbcPrevisionCobrosEntidadTipo, String.Empty)

        CampoValidacionEsRequeridoLlevar(cbcPrevisionCobrosEntidad, False)
        CampoValidacionSetError(cbcPrevisionCobrosEntidad, String.Empty)

        CampoValidacionEsRequeridoLlevar(cbcPrevisionCobrosEstatus, False)
        CampoValidacionSetError(cbcPrevisionCobrosEstatus, String.Empty)

        CampoValidacionEsRequeridoLlevar(cboPrevisionCobrosIncluyeSumarioEntidades, False)
        CampoValidacionSetError(cboPrevisionCobrosIncluyeSumarioEntidades, String.Empty)

        panPrevisionCobros.Visible = False
    End Sub

    ''' <summary>
    ''' Same pattern as the panPrevisionCobros show method, applied to panPrevisionPagos with the
    ''' supplier list in place of the client list.
    ''' </summary>
    Private Sub ManejarMostrarReportePrevisionPagos()
        'Mostramos los controles 
        If Not panPrevisionPagos.EsInicializado Then
            InicializarPrevisionPagos()
        End If

        'Llevamos el error
        CampoValidacionEsRequeridoLlevar(cbcPrevisionPagosProveedores, True)
        CampoValidacionEsRequeridoLlevar(cbcPrevisionPagosEntidadTipo, True)
        CampoValidacionEsRequeridoLlevar(cbcPrevisionPagosEntidad, True)
        CampoValidacionEsRequeridoLlevar(cbcPrevisionPagosEstatus, True)
        CampoValidacionEsRequeridoLlevar(cboPrevisionPagosIncluyeSumarioEntidades, True)

        panPrevisionPagos.Visible = True
        _panActual = panPrevisionPagos
    End Sub

    ''' <summary>
    ''' Reverses ManejarMostrarReportePrevisionPagos field by field, turning each required flag off
    ''' and blanking its error text before hiding the panel.
    ''' </summary>
    Private Sub ManejarOcultarReportePrevisionPagos()
        'Limpiamos el error
        CampoValidacionEsRequeridoLlevar(cbcPrevisionPagosProveedores, False)
        CampoValidacionSetError(cbcPrevisionPagosProveedores, String.Empty)

        CampoValidacionEsRequeridoLlevar(cbcPrevisionPagosEntidadTipo, False)
        CampoValidacionSetError(cbcPrevisionPagosEntidadTipo, String.Empty)

        CampoValidacionEsRequeridoLlevar(cbcPrevisionPagosEntidad, False)
        CampoValidacionSetError(cbcPrevisionPagosEntidad, String.Empty)

        CampoValidacionEsRequeridoLlevar(cbcPrevisionPagosEstatus, False)
        CampoValidacionSetError(cbcPrevisionPagosEstatus, String.Empty)

        CampoValidacionEsRequeridoLlevar(cboPrevisionPagosIncluyeSumarioEntidades, False)
        CampoValidacionSetError(cboPrevisionPagosIncluyeSumarioEntidades, String.Empty)

        panPrevisionPagos.Visible = False
    End Sub

    ''' <summary>
    ''' Shows panMovimientosTesoreria, which holds both a client list and a supplier list. Their
    ''' required marks and titles are recomputed here from the current checks, using the same
    ''' one-required rule as the check handlers, so a panel shown again reflects whatever was left
    ''' checked. The other four fields are always marked required.
    ''' </summary>
    Private Sub ManejarMostrarReporteMovimientosDeTesoreria()
        Dim contarClientes As Boolean = False
        Dim contarProveedores As Boolean = False


        'Mostramos los controles 
        If Not panMovimientosTesoreria.EsInicializado Then
            InicializarMovimientosTesoreria()
        End If


        'Recuperamos los items seleccionados
        '===================================
        contarClientes = cbcMovimientosTesoreriaClientes.CheckedItems.Count > 0 Or cbcMovimientosTesoreriaProveedores.CheckedItems.Count = 0
        contarProveedores = cbcMovimientosTesoreriaProveedores.CheckedItems.Count > 0 And cbcMovimientosTesoreriaClientes.CheckedItems.Count = 0

        'Contruimos la validacion de contar
        '==================================
        CampoValidacionEsRequeridoLlevar(cbcMovimientosTesoreriaClientes, contarClientes)
        CampoValidacionEsRequeridoLlevar(cbcMovimientosTesoreriaProveedores, contarProveedores)

        'Llevamos los campos
        '===================
        With panMovimientosTesoreria.PanelBackgroundPaint
            .LlevarTextoTitulo(cbcMovimientosTesoreriaClientes, contarClientes)
            .LlevarTextoTitulo(cbcMovimientosTesoreriaProveedores, contarProveedores)
        End With

        'Llevamos el error
        CampoValidacionEsRequeridoLlevar(cbcMovimientosTesoreriaEntidadTipo, True)
        CampoValidacionEsRequeridoLlevar(cbcMovimientosTesoreriaEntidad, True)
        CampoValidacionEsRequeridoLlevar(cbcMovimientosTesoreriaEstatus, True)
        CampoValidacionEsRequeridoLlevar(cboMovimientosTesoreriaIncluyeSumarioEntidades, True)

        panMovimientosTesoreria.Visible = True
        _panActual = panMovimientosTesoreria
    End Sub

    ''' <summary>
    ''' Clears both the client and supplier lists as well as the four fixed fields, since either
    ''' list may have been marked required when the panel was shown.
    ''' </summary>
    Private Sub ManejarOcultarReporteMovimientosDeTesoreria()
        'Limpiamos el error
        CampoValidacionEsRequeridoLlevar(cbcMovimientosTesoreriaClientes, False)
        CampoValidacionSetError(cbcMovimientosTesoreriaClientes, String.Empty)

        CampoValidacionEsRequeridoLlevar(cbcMovimientosTesoreriaProveedores, False)
        CampoValidacionSetError(cbcMovimientosTesoreriaProveedores, String.Empty)

        CampoValidacionEsRequeridoLlevar(cbcMovimientosTesoreriaEntidadTipo, False)
        CampoValidacionSetError(cbcMovimientosTesoreriaEntidadTipo, String.Empty)

        CampoValidacionEsRequeridoLlevar(cbcMovimientosTesoreriaEntidad, False)
        CampoValidacionSetError(cbcMovimientosTesoreriaEntidad, String.Empty)

        CampoValidacionEsRequeridoLlevar(cbcMovimientosTesoreriaEstatus, False)
        CampoValidacionSetError(cbcMovimientosTesoreriaEstatus, String.Empty)

        CampoValidacionEsRequeridoLlevar(cboMovimientosTesoreriaIncluyeSumarioEntidades, False)
        CampoValidacionSetError(cboMovimientosTesoreriaIncluyeSumarioEntidades, String.Empty)

        panMovimientosTesoreria.Visible = False
    End Sub

    ''' <summary>
    ''' panPrevisionesTesoreria has no client or supplier lists, and all four of its fields, period,
    ''' view type, summary and chart, are marked required on show.
    ''' </summary>
    Private Sub ManejarMostrarReportePrevisionesDeTesoreria()
        'Mostramos los controles 
        If Not panPrevisionesTesoreria.EsInicializado Then
            InicializarPrevisionesTesoreria()
        End If

        'Llevamos el error
        CampoValidacionEsRequeridoLlevar(cboPrevisionesTesoreriaPeriodo, True)
        CampoValidacionEsRequeridoLlevar(cboPrevisionesTesoreriaVistaTipo, True)
        CampoValidacionEsRequeridoLlevar(cboPrevisionesTesoreriaIncluyeSumarioEntidades, True)
        CampoValidacionEsRequeridoLlevar(cboPrevisionesTesoreriaIncluyeChart, True)

        panPrevisionesTesoreria.Visible = True
        _panActual = panPrevisionesTesoreria
    End Sub

    ''' <summary>
    ''' Clears the four fields set in ManejarMostrarReportePrevisionesDeTesoreria, in the same
    ''' order, then hides the panel.
    ''' </summary>
    Private Sub ManejarOcultarReportePrevisionesDeTesoreria()
        'Limpiamos el error
        CampoValidacionEsRequeridoLlevar(cboPrevisionesTesoreriaPeriodo, False)
        CampoValidacionSetError(cboPrevisionesTesoreriaPeriodo, String.Empty)
        CampoValidacionEsRequeridoLlevar(cboPrevisionesTesoreriaVistaTipo, False)
        CampoValidacionSetError(cboPrevisionesTesoreriaVistaTipo, String.Empty)
        CampoValidacionEsRequeridoLlevar(cboPrevisionesTesoreriaIncluyeSumarioEntidades, False)
        CampoValidacionSetError(cboPrevisionesTesoreriaIncluyeSumarioEntidades, String.Empty)
        CampoValidacionEsRequeridoLlevar(cboPrevisionesTesoreriaIncluyeChart, False)
        CampoValidacionSetError(cboPrevisionesTesoreriaIncluyeChart, String.Empty)

        panPrevisionesTesoreria.Visible = False
    End Sub

    ''' <summary>
    ''' Shows panTransferenciaIncrementoDecremento, initialising it on first display, with its
    ''' entity type, entity, ApunteTipo and summary fields marked required.
    ''' </summary>
    Private Sub ManejarMostrarReporteTransferenciaIncrementoDecremento()
        'Mostramos los controles 
        If Not panTransferenciaIncrementoDecremento.EsInicializado Then
            InicializarTransferenciaIncrementoDecremento()
        End If

        'Llevamos el error
        CampoValidacionEsRequeridoLlevar(cbcTransferenciaIncrementoDecrementoEntidadTipo, True)
        CampoValidacionEsRequeridoLlevar(cbcTransferenciaIncrementoDecrementoEntidad, True)
        CampoValidacionEsRequeridoLlevar(cbcTransferenciaIncrementoDecrementApunteTipo, True)
        CampoValidacionEsRequeridoLlevar(cboTransferenciaIncrementoDecrementIncluyeSumarioEntidades, True)

        panTransferenciaIncrementoDecremento.Visible = True
        _panActual = panTransferenciaIncrementoDecremento
    End Sub

    ''' <summary>
    ''' Clears the same four fields before hiding, so a later report starts with no leftover error
    ''' marks on this panel.
    ''' </summary>
    Private Sub ManejarOcultarReporteTransferenciaIncrementoDecremento()
        'Limpiamos el error
        CampoValidacionEsRequeridoLlevar(cbcTransferenciaIncrementoDecrementoEntidadTipo, False)
        CampoValidacionSetError(cbcTransferenciaIncrementoDecrementoEntidadTipo, String.Empty)

        CampoValidacionEsRequeridoLlevar(cbcTransferenciaIncrementoDecrementoEntidad, False)
        CampoValidacionSetError(cbcTransferenciaIncrementoDecrementoEntidad, String.Empty)

        CampoValidacionEsRequeridoLlevar(cbcTransferenciaIncrementoDecrementApunteTipo, False)
        CampoValidacionSetError(cbcTransferenciaIncrementoDecrementApunteTipo, String.Empty)

        CampoValidacionEsRequeridoLlevar(cboTransferenciaIncrementoDecrementIncluyeSumarioEntidades, False)
        CampoValidacionSetError(cboTransferenciaIncrementoDecrementIncluyeSumarioEntidades, String.Empty)

        panTransferenciaIncrementoDecremento.Visible = False
    End Sub
#End Region

End Class
