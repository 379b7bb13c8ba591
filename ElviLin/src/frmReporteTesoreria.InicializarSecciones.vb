' Builds the filter controls for the treasury report sections of frmReporteTesoreria and marks
' each section panel as initialized. Each section entry point shows a wait cursor, fills its own
' combos and check lists in a fixed order, links related controls through Tag and Tag2, then sets
' the panel's EsInicializado flag. The list fillers share one pattern: suspend redraw, clear, add
' an optional "all" entry, add one item per record fetched from the data layer, then resume
' redraw. Period combos build yearly periods from the selected company's start day and month and
' its historic and under-study period counts, and preselect the period whose start matches
' _tesoreriaPeriodo. LlevarEntidadesSumarialPeriodo moves the controls and resizes the form
' according to the chosen period item.
Option Explicit On
Option Strict On

Imports System.Windows.Forms
Imports System.Drawing
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinSchedule

Imports CysaTo
Imports CysaTo.CollectionClasses
Imports CysaTo.EntityClasses
Imports GTAccesoCapaDatosSoporte
Imports AlroVio
Imports MitaVo
Imports RalvoNia
Imports GTAyudaDeIconos
Imports DorraVik
Imports MimeNix

Partial Public Class frmReporteTesoreria
    Inherits frmBase

#Region "Atributos"

#End Region

#Region "Propiedades"

#End Region

#Region "Métodos"

    ''' <summary>
    ''' Fills the suppliers check list for the treasury movements section with the selected
    ''' company's suppliers. It is preceded by one bracketed "all" entry whose value is -99 rather
    ''' than a supplier id.
    ''' </summary>
    Private Sub InicializarMovimientosTesoreriaProveedores()
        Dim proveedores As ProveedorCollection = Nothing
        Dim proveedor As ProveedorEntity = Nothing

        ' Definir clases objetos

        cbcMovimientosTesoreriaProveedores.NingunItemSeleccionadoText = "(" & SoporteDeIdiomas.TomarTexto(17002) & ")"
        cbcMovimientosTesoreriaProveedores.NroItemsMostrar = 8

        ' Redraw stays suspended until EndUpdate below, so the clear and every AgregarItem call
        ' repaint the list only once.
        cbcMovimientosTesoreriaProveedores.BeginUpdate()

        ' Borramos todos los elementos
        cbcMovimientosTesoreriaProveedores.Clear()

        cbcMovimientosTesoreriaProveedores.ItemTodosMostrar = True
        ' The supplier query is scoped to the company in SistemaPreferencias.EmpresaSeleccionada,
        ' so the list changes when another company is selected. The "all" entry added right after
        ' this call therefore always sits above the supplier names.
        proveedores = GTAccesoCapaDatosSoporte.SoporteProveedores.ObtenerProveedores(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, False)

        ' añadimos el item del todos
        cbcMovimientosTesoreriaProveedores.AgregarItem(New RalvoNia.SimpleItemCheckList(62600, "[" & SoporteDeIdiomas.TomarTexto(62600) & "]", -99, True))
        ' Supplier items pass -1 as the text id because the display text is the supplier name
        ' itself. The item value is Idproveedor. Every item is built with a final True.
        For Each proveedor In proveedores
            cbcMovimientosTesoreriaProveedores.AgregarItem(New RalvoNia.SimpleItemCheckList(-1, proveedor.NombreProveedor, proveedor.Idproveedor, True))
        Next
        ' Must pair with the BeginUpdate above. Without it the list would stay frozen and not
        ' repaint.
        cbcMovimientosTesoreriaProveedores.EndUpdate()

    End Sub

    ''' <summary>
    ''' Fills the status check list for the treasury movements section from every apunte status
    ''' except the one with id 2. Each item's text is taken from the language table through
    ''' IdidiomaApunteEstatus, and its value is IdapunteEstatus.
    ''' </summary>
    Private Sub InicializarMovimientosTesoreriaEstatus()
        Dim estatuses As ApunteEstatusCollection = Nothing
        Dim estatus As ApunteEstatusEntity = Nothing

        ' Definir clases objetos

        cbcMovimientosTesoreriaEstatus.NingunItemSeleccionadoText = "(" & SoporteDeIdiomas.TomarTexto(17002) & ")"
        cbcMovimientosTesoreriaEstatus.NroItemsMostrar = 8

        cbcMovimientosTesoreriaEstatus.BeginUpdate()

        ' Borramos todos los elementos
        cbcMovimientosTesoreriaEstatus.Clear()

        cbcMovimientosTesoreriaEstatus.ItemTodosMostrar = True
        estatuses = GTAccesoCapaDatosSoporte.SoporteApunte.ObtenerApunteEstatuses()

        ' No "all" entry is added here, unlike the supplier list. If the data layer returns no
        ' statuses, the list is left holding only what ItemTodosMostrar provides.
        For Each estatus In estatuses
            If estatus.IdapunteEstatus <> 2 Then 'solo ese estaus no lo necesito para esto
                cbcMovimientosTesoreriaEstatus.AgregarItem(New RalvoNia.SimpleItemCheckList(estatus.IdidiomaApunteEstatus, SoporteDeIdiomas.TomarTexto(estatus.IdidiomaApunteEstatus), estatus.IdapunteEstatus, True))
            End If
        Next
        cbcMovimientosTesoreriaEstatus.EndUpdate()
    End Sub

#Region "Inicialización secciones"
    ''' <summary>
    ''' Entry point of the forecasts section. The period combo is filled before the view-type combo.
    ''' Both boolean combos start at False.
    ''' </summary>
    Private Sub InicializarPrevisionesTesoreria()
        Try
            Me.Cursor = Cursors.WaitCursor

            ' Each helper clears its own combo before filling it, so calling this section
            ' initializer again rebuilds the lists instead of adding duplicate items.
            InicializarPrevisionesTesoreriaPeriodo()
            InicializarPrevisionesTesoreriaVistaTipo()

            InicializarBoolean(cboPrevisionesTesoreriaIncluyeSumarioEntidades, False)
            InicializarBoolean(cboPrevisionesTesoreriaIncluyeChart, False)

        Finally
            ' The Finally block restores the default cursor even when a helper throws.
            Me.Cursor = Cursors.Default
        End Try

        ' This flag is set only after the Try block finishes normally. If a helper throws, the
        ' exception skips this line and the panel stays marked as not initialized.
        panPrevisionesTesoreria.EsInicializado = True

    End Sub

    ''' <summary>
    ''' Lists one yearly period for each offset from -PeriodosHistoricosEmpresa to
    ''' +PeriodosEnEstudioEmpresa around the current period. Only periods ending after the
    ''' opening-balance date are listed. Each item's value is its offset and its tag is the period
    ''' start date.
    ''' </summary>
    Private Sub InicializarPrevisionesTesoreriaPeriodo()
        Dim historicos As Integer = -1
        Dim enEstudio As Integer = -1
        Dim fechaInicio As Date = Nothing ' fecha de inicio del periodo a resaltar
        Dim fechaInicioRango As Date = Nothing ' fecha en la que empieza el periodo
        Dim fechaFinPeriodo As Date = Nothing ' fecha final del período
        Dim periodoPresentacion As String = String.Empty
        Dim sis As EmpresaSeleccionada = Nothing
        Dim emp As CysaTo.EntityClasses.EmpresaEntity = Nothing
        Dim iteradorPeriodo As Integer = -1
        Dim indiceItemSeleccionado As Integer = -1


        ' The combo is cleared inside the BeginUpdate/EndUpdate pair, so the rebuilt list is
        ' painted once.
        cboPrevisionesTesoreriaPeriodo.BeginUpdate()

        ' Borrar los periodos
        cboPrevisionesTesoreriaPeriodo.Clear()

        ' All inputs come from the selected company. Two historic periods and one under-study
        ' period give offsets -2, -1, 0 and 1, so up to four items are added.
        sis = SistemaPreferencias.EmpresaSeleccionada
        emp = SistemaPreferencias.EmpresaSeleccionada.Empresa
        historicos = emp.PeriodosHistoricosEmpresa
        enEstudio = emp.PeriodosEnEstudioEmpresa
        fechaInicio = emp.FechaPeriodoInicialEmpresa
        '                               Relación con periodo actual
        For iteradorPeriodo = -historicos To enEstudio

            ' Se obtiene la fecha de inicio del año en el que nos encontramos.
            If (fechaInicio.Month < Date.Today.Month) Or ((fechaInicio.Month = Date.Today.Month And (fechaInicio.Day <= Date.Today.Day))) Then
                ' The current period begins this year when today's month and day are on or after
                ' the company's start month and day. Example: start month 4, day 1, today in month
                ' 6 of year Y, offset -1 gives a start in year Y-1. The comparison is on month and
                ' day only.
                fechaInicioRango = New Date(Date.Today.Year + iteradorPeriodo, fechaInicio.Month, fechaInicio.Day)
            Else
                ' Today falls before the start day in the calendar year, so the current period
                ' began last year. Example: start month 4, today in month 2 of year Y, offset 0
                ' gives year Y-1, and offset 1 gives year Y.
                fechaInicioRango = New Date(Date.Today.Year + iteradorPeriodo - 1, fechaInicio.Month, fechaInicio.Day)
            End If

            ' Se le suma un año a la fecha de inicio, obteniendo la fecha de fin del año, al que se le resta un Día, obteniendose asi la fecha de fin de nuestro periodo.
            fechaFinPeriodo = fechaInicioRango.AddYears(1).AddDays(-1)

            ' Se revisan que no sea anterior a la fecha de saldo inicial
            If fechaFinPeriodo > sis.FechaSaldoInicial Then

                ' Se obtiene un String con el formato de presentación que se uso para el item
                periodoPresentacion = PeriodoInfo.ObtenerPeriodoPresentacionLargo(fechaInicioRango)

                ' Se agrega un item y se guarda la posición de agregado
                ' Se pone como Tag la fecha de inicio del periodo
                '(solo sera visible si el objeto de seleccion no lo es )
                If fechaInicioRango = _tesoreriaPeriodo.FechaPeriodoInicialDia Then
                    ' AgregarItem returns the position of the new item. That position is kept so
                    ' the period whose start date equals _tesoreriaPeriodo.FechaPeriodoInicialDia
                    ' can be selected once the list is complete. If several periods matched, the
                    ' last one would win.
                    indiceItemSeleccionado = cboPrevisionesTesoreriaPeriodo.AgregarItem(New SimpleItem(-1, periodoPresentacion, iteradorPeriodo, fechaInicioRango))
                Else
                    cboPrevisionesTesoreriaPeriodo.AgregarItem(New SimpleItem(-1, periodoPresentacion, iteradorPeriodo, fechaInicioRango))
                End If

            End If
        Next

        ' Ultima, Permitir dibujo en pantalla
        cboPrevisionesTesoreriaPeriodo.EndUpdate()

        ' Si tenemos un item seleccionado por default, lo seleccionamos
        If indiceItemSeleccionado > -1 Then
            ' Selection happens after EndUpdate. When no listed period matches _tesoreriaPeriodo,
            ' or every period ends on or before FechaSaldoInicial, nothing is selected here.
            cboPrevisionesTesoreriaPeriodo.SelectedIndex = indiceItemSeleccionado
        End If
    End Sub

    ''' <summary>
    ''' Fills the view-type combo with three entries whose values are 3, 2 and 1. It selects the
    ''' entry that matches _inicialEscritorioView.
    ''' </summary>
    Private Sub InicializarPrevisionesTesoreriaVistaTipo()
        Dim indice As Integer = -1
        ' PRIMERO SE CARGAN LOS ELEMENTOS Y DESPUES SE SELECCIONA SI SI ES DE CLASE SELECCIÓNABLE

        cboPrevisionesTesoreriaVistaTipo.BeginUpdate() ' para que no se refresque la pantalla al actualizar items

        ' Borrar los rangos
        cboPrevisionesTesoreriaVistaTipo.Clear()

        ' Each of the three comparisons adds its item either way. Only the matching one records
        ' its position in indice, and at most one can match.
        If _inicialEscritorioView = enVistaTipo.Diarios Then
            indice = cboPrevisionesTesoreriaVistaTipo.AgregarItem(New SimpleItem(10900, SoporteDeIdiomas.TomarTexto(10900), 3))
        Else
            cboPrevisionesTesoreriaVistaTipo.AgregarItem(New SimpleItem(10900, SoporteDeIdiomas.TomarTexto(10900), 3))
        End If
        If _inicialEscritorioView = enVistaTipo.Semanales Then
            indice = cboPrevisionesTesoreriaVistaTipo.AgregarItem(New SimpleItem(10901, SoporteDeIdiomas.TomarTexto(10901), 2))
        Else
            cboPrevisionesTesoreriaVistaTipo.AgregarItem(New SimpleItem(10901, SoporteDeIdiomas.TomarTexto(10901), 2))
        End If
        If _inicialEscritorioView = enVistaTipo.Meses Then
            indice = cboPrevisionesTesoreriaVistaTipo.AgregarItem(New SimpleItem(10903, SoporteDeIdiomas.TomarTexto(10903), 1))
        Else
            cboPrevisionesTesoreriaVistaTipo.AgregarItem(New SimpleItem(10903, SoporteDeIdiomas.TomarTexto(10903), 1))
        End If

        ' The selection is set only after EndUpdate, once all three items exist.
        cboPrevisionesTesoreriaVistaTipo.EndUpdate() ' para que se refresque la pantalla al actualizar items

        ' Se llena el arreglo con entidades y posiciones, para relacionar las entidades
        If indice >= 0 Then
            ' With no match for _inicialEscritorioView, the first entry (value 3) is selected,
            ' because index 0 is the first item added.
            cboPrevisionesTesoreriaVistaTipo.SelectedIndex = indice
        Else
            cboPrevisionesTesoreriaVistaTipo.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' Entry point of the transfer increase/decrease section. It sets the date range, the
    ''' entity-type and entity lists, the apunte-type list and a boolean summary option, then marks
    ''' the panel as initialized.
    ''' </summary>
    Private Sub InicializarTransferenciaIncrementoDecremento()

        Try
            Me.Cursor = Cursors.WaitCursor

            ' The date pickers get their default first and last dates from the shared helper, as
            ' in every section in this class that has a date range.
            InicializarCalendariosInicialUltimoDefaulte(dtpTransferenciaIncrementoDecrementoFechaInicial, dtpTransferenciaIncrementoDecrementoFechaUltimo)
            InicializarEntidadTipo(cbcTransferenciaIncrementoDecrementoEntidadTipo)
            ' The entity list is filled right after the entity-type list. The entity-type list
            ' then gets the entity list as its Tag, so the two are linked once both are filled.
            LlevarEntidad(cbcTransferenciaIncrementoDecrementoEntidad, True, True, False)

            ' The apunte-type list is built last among the lists and keeps only types 3, 4 and 5.
            InicializarTransferenciaIncrementoDecrementoTipo()

            InicializarBoolean(cboTransferenciaIncrementoDecrementIncluyeSumarioEntidades, False)

            ' Tags
            cbcTransferenciaIncrementoDecrementoEntidadTipo.Tag = cbcTransferenciaIncrementoDecrementoEntidad


        Finally
            Me.Cursor = Cursors.Default
        End Try

        ' Set only when the Try block completes. An exception in any step leaves the flag unset.
        panTransferenciaIncrementoDecremento.EsInicializado = True
    End Sub

    ''' <summary>
    ''' Fills the apunte-type check list for the transfer section with the types whose id is 3, 4 or
    ''' 5. Each item's text comes from IdidiomaApunteTipo and its value is IdapunteTipo.
    ''' </summary>
    Private Sub InicializarTransferenciaIncrementoDecrementoTipo()
        Dim tipos As ApunteTipoCollection = Nothing
        Dim tipo As ApunteTipoEntity = Nothing

        ' Definir clases objetos

        cbcTransferenciaIncrementoDecrementApunteTipo.NingunItemSeleccionadoText = "(" & SoporteDeIdiomas.TomarTexto(17002) & ")"
        cbcTransferenciaIncrementoDecrementApunteTipo.NroItemsMostrar = 8

        cbcTransferenciaIncrementoDecrementApunteTipo.BeginUpdate()

        ' Borramos todos los elementos
        cbcTransferenciaIncrementoDecrementApunteTipo.Clear()

        cbcTransferenciaIncrementoDecrementApunteTipo.ItemTodosMostrar = True
        tipos = GTAccesoCapaDatosSoporte.SoporteApunte.ObtenerApunteTipos()

        For Each tipo In tipos
            ' Any other type id is skipped. If none of those three ids is returned, the list stays
            ' empty apart from what ItemTodosMostrar adds.
            If tipo.IdapunteTipo = 3 Or tipo.IdapunteTipo = 4 Or tipo.IdapunteTipo = 5 Then
                cbcTransferenciaIncrementoDecrementApunteTipo.AgregarItem(New RalvoNia.SimpleItemCheckList(tipo.IdidiomaApunteTipo, SoporteDeIdiomas.TomarTexto(tipo.IdidiomaApunteTipo), tipo.IdapunteTipo, True))
            End If
        Next
        cbcTransferenciaIncrementoDecrementApunteTipo.EndUpdate()

    End Sub

    ''' <summary>
    ''' Entry point of the rejected-apuntes section. It fills the date range, the clients and
    ''' suppliers lists, the entity lists, the apunte types (ids 1 and 2) and a summary flag. It
    ''' then links the controls through their tags.
    ''' </summary>
    Private Sub InicializarApuntesRechazados()

        Try
            Me.Cursor = Cursors.WaitCursor


            InicializarCalendariosInicialUltimoDefaulte(dtpApuntesRechazadosFechaInicial, dtpApuntesRechazadosFechaUltimo)
            ' The clients and suppliers lists must both be filled before the Tag lines below link
            ' them to each other.
            InicializarApunteRechazadosClientes()
            InicializarApunteRechazadosProveedores()
            InicializarEntidadTipo(cbcApuntesRechazadosEntidadTipo)
            LlevarEntidad(cbcApuntesRechazadosEntidad, True, True, False)

            InicializarApunteRechazadosApunteTipo()

            InicializarBoolean(cboApuntesRechazadosIncluyeSumarioEntidades, False)

            ' Tags
            cbcApuntesRechazadosClientes.Tag = cbcApuntesRechazadosProveedores
            ' The clients and suppliers lists reference each other through Tag and the section
            ' panel through Tag2. The entity-type list references the entity list.
            cbcApuntesRechazadosClientes.Tag2 = panApuntesRechazados
            cbcApuntesRechazadosProveedores.Tag = cbcApuntesRechazadosClientes
            cbcApuntesRechazadosProveedores.Tag2 = panApuntesRechazados
            cbcApuntesRechazadosEntidadTipo.Tag = cbcApuntesRechazadosEntidad

        Finally
            Me.Cursor = Cursors.Default
        End Try

        ' Reached only after the Finally block, and only if no step threw.
        panApuntesRechazados.EsInicializado = True
    End Sub

    ''' <summary>
    ''' Fills the rejected-apuntes clients list with a bracketed "all" entry (value -99), followed
    ''' by one item per client of the selected company. Each client item uses the client name as
    ''' text and Idcliente as value.
    ''' </summary>
    Private Sub InicializarApunteRechazadosClientes()
        Dim clientes As ClienteCollection = Nothing
        Dim cliente As ClienteEntity = Nothing
        ' Definir clases objetos
        cbcApuntesRechazadosClientes.NingunItemSeleccionadoText = "(" & SoporteDeIdiomas.TomarTexto(17002) & ")"
        cbcApuntesRechazadosClientes.NroItemsMostrar = 8
        cbcApuntesRechazadosClientes.BeginUpdate()

        ' Borramos todos los elementos
        cbcApuntesRechazadosClientes.Clear()
        cbcApuntesRechazadosClientes.ItemTodosMostrar = True
        ' Clients are fetched for the company in SistemaPreferencias.EmpresaSeleccionada. The
        ' "all" entry is added after the fetch but before the client items, so it stays first in
        ' the list.
        clientes = GTAccesoCapaDatosSoporte.SoporteClientes.ObtenerClientes(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, False)

        ' añadimos el item del todos
        cbcApuntesRechazadosClientes.AgregarItem(New RalvoNia.SimpleItemCheckList(36600, "[" & SoporteDeIdiomas.TomarTexto(36600) & "]", -99, True))
        For Each cliente In clientes
            cbcApuntesRechazadosClientes.AgregarItem(New RalvoNia.SimpleItemCheckList(-1, cliente.NombreCliente, cliente.Idcliente, True))
        Next
        cbcApuntesRechazadosClientes.EndUpdate()

    End Sub

    ''' <summary>
    ''' Fills the rejected-apuntes suppliers list the same way as the treasury movements suppliers
    ''' list. It has a bracketed "all" entry with value -99, then each supplier by name with
    ''' Idproveedor as value.
    ''' </summary>
    Private Sub InicializarApunteRechazadosProveedores()
        Dim proveedores As ProveedorCollection = Nothing
        Dim proveedor As ProveedorEntity = Nothing

        ' Definir clases objetos

        cbcApuntesRechazadosProveedores.NingunItemSeleccionadoText = "(" & SoporteDeIdiomas.TomarTexto(17002) & ")"
        cbcApuntesRechazadosProveedores.NroItemsMostrar = 8

        cbcApuntesRechazadosProveedores.BeginUpdate()

        ' Borramos todos los elementos
        cbcApuntesRechazadosProveedores.Clear()

        cbcApuntesRechazadosProveedores.ItemTodosMostrar = True
        proveedores = GTAccesoCapaDatosSoporte.SoporteProveedores.ObtenerProveedores(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, False)

        ' añadimos el item del todos
        cbcApuntesRechazadosProveedores.AgregarItem(New RalvoNia.SimpleItemCheckList(62600, "[" & SoporteDeIdiomas.TomarTexto(62600) & "]", -99, True))
        For Each proveedor In proveedores
            cbcApuntesRechazadosProveedores.AgregarItem(New RalvoNia.SimpleItemCheckList(-1, proveedor.NombreProveedor, proveedor.Idproveedor, True))
        Next
        cbcApuntesRechazadosProveedores.EndUpdate()

    End Sub

    ''' <summary>
    ''' Fills the apunte-type check list for the rejected-apuntes section, keeping only the types
    ''' with id 1 or 2.
    ''' </summary>
    Private Sub InicializarApunteRechazadosApunteTipo()
        Dim tipos As ApunteTipoCollection = Nothing
        Dim tipo As ApunteTipoEntity = Nothing

        ' Definir clases objetos

        cbcApuntesRechazadosApunteTipo.NingunItemSeleccionadoText = "(" & SoporteDeIdiomas.TomarTexto(17002) & ")"
        cbcApuntesRechazadosApunteTipo.NroItemsMostrar = 8

        cbcApuntesRechazadosApunteTipo.BeginUpdate()

        ' Borramos todos los elementos
        cbcApuntesRechazadosApunteTipo.Clear()

        cbcApuntesRechazadosApunteTipo.ItemTodosMostrar = True
        tipos = GTAccesoCapaDatosSoporte.SoporteApunte.ObtenerApunteTipos()

        For Each tipo In tipos
            ' Types outside ids 1 and 2 are skipped. The text comes from the language table
            ' through IdidiomaApunteTipo.
            If tipo.IdapunteTipo = 2 Or tipo.IdapunteTipo = 1 Then
                cbcApuntesRechazadosApunteTipo.AgregarItem(New RalvoNia.SimpleItemCheckList(tipo.IdidiomaApunteTipo, SoporteDeIdiomas.TomarTexto(tipo.IdidiomaApunteTipo), tipo.IdapunteTipo, True))
            End If
        Next
        cbcApuntesRechazadosApunteTipo.EndUpdate()
    End Sub

    ''' <summary>
    ''' Entry point of the entity summary section. The period combo is filled first, then the
    ''' clients and suppliers, then the date range and entity lists. Tags are linked last, the same
    ''' way as in the rejected-apuntes section.
    ''' </summary>
    Private Sub InicializarEntidadesSumarial()
        Try
            Me.Cursor = Cursors.WaitCursor


            ' This period list starts with an extra leading entry, built with a True flag, ahead
            ' of the yearly periods. LlevarEntidadesSumarialPeriodo reads the selected item's
            ' ItemTag2 to decide whether the date pickers are shown.
            InicializarEntidadesSumarialPeriodo()
            InicializarEntidadesSumarialClientes()
            InicializarEntidadesSumarialProveedores()
            InicializarCalendariosInicialUltimoDefaulte(dtpEntidadesSumarialFechaInicial, dtpEntidadesSumarialFechaUltimo)
            InicializarEntidadTipo(cbcEntidadesSumarialEntidadTipo)
            LlevarEntidad(cbcEntidadesSumarialEntidad, True, True, False)

            ' Tags
            cbcEntidadesSumarialClientes.Tag = cbcEntidadesSumarialProveedores
            ' Same Tag/Tag2 linking as the rejected-apuntes section: each party list reaches its
            ' partner and the panel. The entity-type list reaches the entity list.
            cbcEntidadesSumarialClientes.Tag2 = panEntidadesSumarial
            cbcEntidadesSumarialProveedores.Tag = cbcEntidadesSumarialClientes
            cbcEntidadesSumarialProveedores.Tag2 = panEntidadesSumarial
            cbcEntidadesSumarialEntidadTipo.Tag = cbcEntidadesSumarialEntidad
        Finally
            Me.Cursor = Cursors.Default
        End Try

        panEntidadesSumarial.EsInicializado = True
    End Sub

    ''' <summary>
    ''' Builds the same yearly period list as the forecasts period combo. It adds one extra entry
    ''' first and passes a final False to every yearly item.
    ''' </summary>
    Private Sub InicializarEntidadesSumarialPeriodo()
        Dim historicos As Integer = -1
        Dim enEstudio As Integer = -1
        Dim fechaInicio As Date = Nothing ' fecha de inicio del periodo a resaltar
        Dim fechaInicioRango As Date = Nothing ' fecha en la que empieza el periodo
        Dim fechaFinPeriodo As Date = Nothing ' fecha final del período
        Dim periodoPresentacion As String = String.Empty
        Dim sis As EmpresaSeleccionada = Nothing
        Dim emp As CysaTo.EntityClasses.EmpresaEntity = Nothing
        Dim iteradorPeriodo As Integer = -1
        Dim indiceItemSeleccionado As Integer = -1

        cboEntidadesSumarialPeriodo.BeginUpdate()

        ' Borrar los periodos
        cboEntidadesSumarialPeriodo.Clear()

        sis = SistemaPreferencias.EmpresaSeleccionada
        emp = SistemaPreferencias.EmpresaSeleccionada.Empresa
        historicos = emp.PeriodosHistoricosEmpresa
        enEstudio = emp.PeriodosEnEstudioEmpresa
        fechaInicio = emp.FechaPeriodoInicialEmpresa
        '                               Relación con periodo actual
        cboEntidadesSumarialPeriodo.AgregarItem(New SimpleItem(10036, SoporteDeIdiomas.TomarTexto(10036), iteradorPeriodo, fechaInicioRango, True))

        ' The leading entry added just above is created before the loop runs. It therefore carries
        ' iteradorPeriodo's initial -1 and fechaInicioRango's default Date value rather than a
        ' computed period.
        For iteradorPeriodo = -historicos To enEstudio

            ' Se obtiene la fecha de inicio del año en el que nos encontramos.
            If (fechaInicio.Month < Date.Today.Month) Or ((fechaInicio.Month = Date.Today.Month And (fechaInicio.Day <= Date.Today.Day))) Then
                ' Same start-date rule as the forecasts period list. The year is moved back by one
                ' when today's month and day are still before the company's start month and day.
                fechaInicioRango = New Date(Date.Today.Year + iteradorPeriodo, fechaInicio.Month, fechaInicio.Day)
            Else
                fechaInicioRango = New Date(Date.Today.Year + iteradorPeriodo - 1, fechaInicio.Month, fechaInicio.Day)
            End If

            ' Se le suma un año a la fecha de inicio, obteniendo la fecha de fin del año, al que se le resta un Día, obteniendose asi la fecha de fin de nuestro periodo.
            fechaFinPeriodo = fechaInicioRango.AddYears(1).AddDays(-1)

            ' Se revisan que no sea anterior a la fecha de saldo inicial
            If fechaFinPeriodo > sis.FechaSaldoInicial Then

                ' Se obtiene un String con el formato de presentación que se uso para el item
                periodoPresentacion = PeriodoInfo.ObtenerPeriodoPresentacionLargo(fechaInicioRango)

                ' Se agrega un item y se guarda la posición de agregado
                ' Se pone como Tag la fecha de inicio del periodo
                '(solo sera visible si el objeto de seleccion no lo es )
                If fechaInicioRango = _tesoreriaPeriodo.FechaPeriodoInicialDia Then
                    ' The returned index already counts the leading entry. The first yearly period
                    ' is at position 1 or later, so selecting by this index stays aligned with the
                    ' list.
                    indiceItemSeleccionado = cboEntidadesSumarialPeriodo.AgregarItem(New SimpleItem(-1, periodoPresentacion, iteradorPeriodo, fechaInicioRango, False))
                Else
                    cboEntidadesSumarialPeriodo.AgregarItem(New SimpleItem(-1, periodoPresentacion, iteradorPeriodo, fechaInicioRango, False))
                End If
            End If
        Next

        ' Ultima, Permitir dibujo en pantalla
        cboEntidadesSumarialPeriodo.EndUpdate()

        ' Si tenemos un item seleccionado por default, lo seleccionamos
        If indiceItemSeleccionado > -1 Then
            ' When no yearly period matches _tesoreriaPeriodo.FechaPeriodoInicialDia, no selection
            ' is made here, even though the leading entry exists.
            cboEntidadesSumarialPeriodo.SelectedIndex = indiceItemSeleccionado
        End If

    End Sub

    ''' <summary>
    ''' Fills the entity summary clients list: a bracketed "all" entry with value -99, then each
    ''' client of the selected company by name, with Idcliente as value.
    ''' </summary>
    Private Sub InicializarEntidadesSumarialClientes()
        Dim clientes As ClienteCollection = Nothing
        Dim cliente As ClienteEntity = Nothing

        ' Definir clases objetos

        cbcEntidadesSumarialClientes.NingunItemSeleccionadoText = "(" & SoporteDeIdiomas.TomarTexto(17002) & ")"
        cbcEntidadesSumarialClientes.NroItemsMostrar = 8

        cbcEntidadesSumarialClientes.BeginUpdate()

        ' Borramos todos los elementos
        cbcEntidadesSumarialClientes.Clear()

        cbcEntidadesSumarialClientes.ItemTodosMostrar = True
        clientes = GTAccesoCapaDatosSoporte.SoporteClientes.ObtenerClientes(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, False)

        ' añadimos el item del todos
        cbcEntidadesSumarialClientes.AgregarItem(New RalvoNia.SimpleItemCheckList(36600, "[" & SoporteDeIdiomas.TomarTexto(36600) & "]", -99, True))
        For Each cliente In clientes
            cbcEntidadesSumarialClientes.AgregarItem(New RalvoNia.SimpleItemCheckList(-1, cliente.NombreCliente, cliente.Idcliente, True))
        Next
        cbcEntidadesSumarialClientes.EndUpdate()

    End Sub

    ''' <summary>
    ''' Fills the entity summary suppliers list: a bracketed "all" entry with value -99, then each
    ''' supplier of the selected company by name, with Idproveedor as value.
    ''' </summary>
    Private Sub InicializarEntidadesSumarialProveedores()
        Dim proveedores As ProveedorCollection = Nothing
        Dim proveedor As ProveedorEntity = Nothing

        ' Definir clases objetos

        cbcEntidadesSumarialProveedores.NingunItemSeleccionadoText = "(" & SoporteDeIdiomas.TomarTexto(17002) & ")"
        cbcEntidadesSumarialProveedores.NroItemsMostrar = 8

        cbcEntidadesSumarialProveedores.BeginUpdate()

        ' Borramos todos los elementos
        cbcEntidadesSumarialProveedores.Clear()

        cbcEntidadesSumarialProveedores.ItemTodosMostrar = True
        proveedores = GTAccesoCapaDatosSoporte.SoporteProveedores.ObtenerProveedores(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, False)

        ' añadimos el item del todos
        cbcEntidadesSumarialProveedores.AgregarItem(New RalvoNia.SimpleItemCheckList(62600, "[" & SoporteDeIdiomas.TomarTexto(62600) & "]", -99, True))
        For Each proveedor In proveedores
            cbcEntidadesSumarialProveedores.AgregarItem(New RalvoNia.SimpleItemCheckList(-1, proveedor.NombreProveedor, proveedor.Idproveedor, True))
        Next
        cbcEntidadesSumarialProveedores.EndUpdate()

    End Sub

    ''' <summary>
    ''' Lays out the entity summary section for the currently selected period item and resizes the
    ''' form to fit. It requires cboEntidadesSumarialPeriodo to have a selected item, because
    ''' SelectedItem.ItemTag2 is read without a check.
    ''' </summary>
    Private Sub LlevarEntidadesSumarialPeriodo()
        Dim bordePantalla As Integer = -1
        Dim incrementoVertical As Integer = -1
        Dim altoBoton As Integer = -1
        Dim distanciaATitulo As Integer = -1
        Dim tamanoCampo As Integer = -1
        Dim posicionCombos As Integer = -1


        ' All spacing values come from SchemaFuente, so the layout follows its settings instead of
        ' fixed pixel values.
        bordePantalla = SchemaFuente.PantallaBorde
        incrementoVertical = SchemaFuente.CampoIncrementoVerticalConCabecera
        altoBoton = SchemaFuente.BotoneHeight
        distanciaATitulo = SchemaFuente.CampoDistanciaATitulo
        tamanoCampo = SchemaFuente.CampoTamano

        ' selección del periodo
        If CBool(cboEntidadesSumarialPeriodo.SelectedItem.ItemTag2) Then
            ' A true ItemTag2 shows the two date pickers with their titles. Hiding the pickers
            ' also blanks their titles.
            dtpEntidadesSumarialFechaInicial.Visible = True
            dtpEntidadesSumarialFechaUltimo.Visible = True
            panEntidadesSumarial.PanelBackgroundPaint.LlevarTextoTitulo(dtpEntidadesSumarialFechaInicial, SoporteDeIdiomas.TomarTexto(12010), False)
            panEntidadesSumarial.PanelBackgroundPaint.LlevarTextoTitulo(dtpEntidadesSumarialFechaUltimo, SoporteDeIdiomas.TomarTexto(12011), False)
            ' The pickers take up one extra row, so the combos start two rows below the title
            ' offset. Example: distanciaATitulo 20 and incrementoVertical 40 give 100 here, and 60
            ' in the branch below.
            posicionCombos = distanciaATitulo + incrementoVertical * 2
        Else
            dtpEntidadesSumarialFechaInicial.Visible = False
            dtpEntidadesSumarialFechaUltimo.Visible = False
            panEntidadesSumarial.PanelBackgroundPaint.LlevarTextoTitulo(dtpEntidadesSumarialFechaInicial, String.Empty, False)
            panEntidadesSumarial.PanelBackgroundPaint.LlevarTextoTitulo(dtpEntidadesSumarialFechaUltimo, String.Empty, False)
            posicionCombos = distanciaATitulo + incrementoVertical
        End If

        ' The clients list takes the first free row and the suppliers list the next one.
        ' Continuing the example, they sit at 100 and 140.
        cbcEntidadesSumarialClientes.Top = posicionCombos
        cbcEntidadesSumarialProveedores.Top = posicionCombos + incrementoVertical
        cbcEntidadesSumarialEntidadTipo.Top = posicionCombos + incrementoVertical * 2
        ' The entity-type and entity lists get the same Top value, so they share one row (180 in
        ' the example).
        cbcEntidadesSumarialEntidad.Top = posicionCombos + incrementoVertical * 2
        ' The panel ends at the bottom edge of the entity list. It therefore grows or shrinks by
        ' one row depending on whether the pickers are shown.
        panEntidadesSumarial.Height = cbcEntidadesSumarialEntidad.Top + cbcEntidadesSumarialEntidad.Height


        ' Placed below _panActual with a gap of incrementoVertical minus tamanoCampo. When
        ' _panActual is panEntidadesSumarial, the height set just above is already used.
        cboOrientacion.Top = _panActual.Top + _panActual.Height + (incrementoVertical - tamanoCampo)
        cboColoresNegativos.Top = _panActual.Top + _panActual.Height + (incrementoVertical - tamanoCampo)
        ' The form height covers the orientation combo, one button height and three screen
        ' borders. Example: combo bottom 300, button 25 and border 10 give 355.
        Me.Height = cboOrientacion.Top + cboOrientacion.Height + altoBoton + (bordePantalla * 3)

        ' Repaints the form so the moved controls and changed titles are drawn.
        Me.Invalidate()
    End Sub


    ''' <summary>
    ''' Entry point of the detailed entities section. Period, clients, suppliers, date range, entity
    ''' lists, view type and chart option are filled in that order, then the clients and suppliers
    ''' lists, the panel and the entity lists are linked through their tags.
    ''' </summary>
    Private Sub InicializarEntidadesDetallado()
        Try
            Me.Cursor = Cursors.WaitCursor
            InicializarEntidadesDetalladoPeriodo()
            InicializarEntidadesDetalladoClientes()
            InicializarEntidadesDetalladoProveedores()
            InicializarCalendariosInicialUltimoDefaulte(dtpEntidadesDetalladoFechaInicial, dtpEntidadesDetalladoFechaUltimo)
            InicializarEntidadTipo(cbcEntidadesDetalladoEntidadTipo)
            LlevarEntidad(cbcEntidadesDetalladoEntidad, True, True, False)
            ' The view type is filled after the entity lists and before the boolean chart option,
            ' which starts at False.
            InicializarEntidadesDetalladoVistaTipo()
            InicializarBoolean(cboEntidadesDetalladoIncluyeChart, False)

            ' Tags
            cbcEntidadesDetalladoClientes.Tag = cbcEntidadesDetalladoProveedores
            cbcEntidadesDetalladoClientes.Tag2 = panEntidadesDetallado
            cbcEntidadesDetalladoProveedores.Tag = cbcEntidadesDetalladoClientes
            cbcEntidadesDetalladoProveedores.Tag2 = panEntidadesDetallado
            cbcEntidadesDetalladoEntidadTipo.Tag = cbcEntidadesDetalladoEntidad
        Finally
            Me.Cursor = Cursors.Default
        End Try
        ' As in the other sections, this flag is reached only when no initialization step threw.
        panEntidadesDetallado.EsInicializado = True
    End Sub

#End Region

#End Region

End Class
