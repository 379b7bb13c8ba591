' Shows a filterable list of change-log entries for the selected company, with filters for date
' range, area, action type and user, and opens viewer screens for the active entry. The
' constructor builds the tool keys, background, CDS handlers, grid, filter lists and event wiring,
' then sets EsInicializar so the filter handlers start reacting. Each filter change restarts
' tmrActualizar, and its tick calls ActualizarDataDelGridLogs. That method gathers the filters,
' clears the grid and runs a ThreadLlevarLogs worker while a modal wait form is shown. The worker
' fetches the logs and adds the rows on the grid's thread. Opening or closing a viewer sends
' ActPlugInPantallaAbierta, the same key this control subscribes to, and that value gates the
' tools.
Imports System.Collections.Generic



Imports System.ComponentModel

Imports System.Threading

Imports SD.LLBLGen.Pro.ORMSupportClasses

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinDataSource

Imports MitaVo.SoporteDeIdiomas

Imports GTAyudaDeIconos.SoporteDeIconos

Imports RalvoNia
Imports RalvoNia.SoporteDeInfragistics
Imports RalvoNia.CalendarioInfo

Imports DorraVik
Imports MimeNix
Imports ElviLin

Imports GTReportes

Imports AlroVio
Imports AlroVio.SistemaPreferencias

Imports GTAccesoCapaDatosSoporte


Partial Public Class ctrlPlugInMiTesoreriaLogs
  Inherits ctrlPlugInBase

#Region "Variables"

  ' HER Toolbar
  Private Const HER_LogsVisualizarLogs As String = "btnLogsVisualizarLogs"
  ''' <summary>
  ''' Key of the details tool. Together with the key above, it is registered in
  ''' InicializarHerramientas, enabled in ActualizarHabilitacionYTooltipsParaHerramientas and
  ''' dispatched in HerramientaActivada.
  ''' </summary>
  Private Const HER_LogsVisualizarDetallesLog As String = "btnLogsVisualizarDetallesLog"

  ' GRID
  Private _grdLogs As UltraGrid = Nothing
  ''' <summary>
  ''' Recreated in InicializarGridColumnasLogs, which feeds it each column key. LlevarTexto later
  ''' gives each column its caption through it.
  ''' </summary>
  Private _selectorColumnaLogs As SelectorColumna = Nothing

  ' COL Key
  Private Const COL_Fecha As String = "colFecha"
  ''' <summary>
  ''' These keys name the data-source columns, the grid columns and the row cells. The data-source
  ''' columns are added in the order Fecha, Area, Usuario, TipoAccion, Accion, and the positional
  ''' data(0..4) array in LlevarLogsAlGrid follows that order.
  ''' </summary>
  Private Const COL_Area As String = "colArea"
  Private Const COL_Usuario As String = "colUsuario"
  Private Const COL_TipoAccion As String = "colTipoAccion"
  Private Const COL_Accion As String = "colAccion"

  ' Fondo de Control
  Private _fondoDeControl As BackgroundSkinPlugIn = Nothing

#End Region

#Region "Constructor y Destructor"

  ''' <summary>
  ''' The order matters. The background must exist before InicializarControles, because
  ''' InicializarControlesPosiciones registers titles on it. The grid must exist before
  ''' InicializarEventosDeControles attaches KeyDown and DoubleClickRow to it.
  ''' </summary>
  Public Sub New()
    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Widths computed from Me.Width here are recomputed in _resize once the host gives the control
    ' its real size.
    Me.Dock = DockStyle.Fill

    InicializarHerramientas()
    InicializarFondoDeControl()
    InicializarTitulos()
    InicializarCDS()
    InicializarGrids()
    InicializarControles()
    InicializarEventosDeControles()

    ' This flag is set only after every handler is attached. The filter handlers check it, so no
    ' event raised during construction restarts tmrActualizar.
    EsInicializar = True

  End Sub

#End Region

#Region "Inicializar"

  ''' <summary>
  ''' This flag is true only while LlevarCalendarios re-initializes the date pickers. The date
  ''' handlers still keep start &lt;= end during that time, but they do not queue a reload.
  ''' </summary>
  Private _bIsUpdatingControls As Boolean = False

  ''' <summary>
  ''' Adds the tool keys to the base class list, which the base uses to manage the toolbar elements
  ''' of this plug-in.
  ''' </summary>
  Private Sub InicializarHerramientas()


    _lsToolbarElementKey.Add(HER_LogsVisualizarLogs)
    _lsToolbarElementKey.Add(HER_LogsVisualizarDetallesLog)

  End Sub

  ''' <summary>
  ''' LlevarEstiloTexto clears these boxes and redefines them with the same pattern. In that pattern
  ''' the second box starts 17 after the first box's second argument, so here 136 + 17 = 153.
  ''' </summary>
  Private Sub InicializarFondoDeControl()
    _fondoDeControl = New BackgroundSkinPlugIn

    ' Frente
    _fondoDeControl.BackgroundDefineBox(True, Me.Size, 0, 136, 0, -1)
    _fondoDeControl.BackgroundDefineBox(True, Me.Size, 153, -1, 0, -1)

    ControlBackgroundPaint = _fondoDeControl
  End Sub

  Private Sub InicializarTitulos()
    Me.HeaderImageLarge = My.Resources.Logs_48x48
    Me.HeaderImageSmall = My.Resources.Logs_16x16
  End Sub

  ''' <summary>
  ''' Each CDS key maps to a handler that takes an Object payload. ModLogs expects an Integer area
  ''' id and ActPlugInPantallaAbierta expects a Boolean, and the handlers cast the payload
  ''' accordingly.
  ''' </summary>
  Private Sub InicializarCDS()
    AgregarCDS(enCDS.ActIdioma, New CDSEscribo(AddressOf _CDS_ActIdioma))
    AgregarCDS(enCDS.ActUsuarioConectado, New CDSEscribo(AddressOf _CDS_ActUsuarioConectado))

    AgregarCDS(enCDS.ModLogs, New CDSEscribo(AddressOf _CDS_ModLogs))

    AgregarCDS(enCDS.ModUsuarioActPermisos, New CDSEscribo(AddressOf _CDS_ModUsuarioActPermisos))
    AgregarCDS(enCDS.ActPlugInPantallaAbierta, New CDSEscribo(AddressOf _CDS_ActPlugInPantallaAbierta))

    AgregarCDS(enCDS.ModDiaNoLaborables, New CDSEscribo(AddressOf _CDS_ModDiaNoLaborables))
    AgregarCDS(enCDS.ModPeriodos, New CDSEscribo(AddressOf _CDS_ModPeriodos))

    AgregarCDS(enCDS.ModUsuarioActColorDiasNoLaborables, New CDSEscribo(AddressOf _CDS_ModUsuarioActColorDiasNoLaborables))

    AgregarCDS(enCDS.ModEmpresaActSabadoDiaLaborable, New CDSEscribo(AddressOf _CDS_ModEmpresaActSabadoDiaLaborable))

    AgregarCDS(enCDS.ModUsuarioActPresentacionVisual, New CDSEscribo(AddressOf _CDS_ModUsuarioActPresentacionVisual))
    AgregarCDS(enCDS.ActDiaNuevo, New CDSEscribo(AddressOf _CDS_ActDiaNuevo))
  End Sub

  ''' <summary>
  ''' The grid is created inside Me.Controls by GridSkinNormal. Its columns are then defined before
  ''' AgregarGridWatch hands it to the base class.
  ''' </summary>
  Private Sub InicializarGrids()
    _grdLogs = GridSkinPlugIn.GridSkinNormal(Me.Controls, Me.Size, "grdLogs", 5, 206, 0)
    _selectorColumnaLogs = New SelectorColumna(_grdLogs)
    InicializarGridColumnasLogs()

    AgregarGridWatch(_grdLogs)
  End Sub

  ''' <summary>
  ''' Positions are set first. The three lists are then filled from the data layer. InicializarArea
  ''' is also rerun when the user or the permissions change.
  ''' </summary>
  Private Sub InicializarControles()
    InicializarControlesPosiciones()

    InicializarArea()
    InicializarTipo()
    InicializarUsuario()
  End Sub

  ''' <summary>
  ''' Every filter handler only restarts tmrActualizar. Several quick changes therefore collapse
  ''' into a single reload when the timer ticks.
  ''' </summary>
  Private Sub InicializarEventosDeControles()
    AddHandler Me.Resize, AddressOf _resize

    AddHandler cboArea.OnSelectedItemChanged, AddressOf _cboAreaOnSelectedItemChanged

    AddHandler cbcTipoAccion.OnItemCheck, AddressOf _cboTipoAccionOnItemCheck

    AddHandler cbcUsuario.OnItemCheck, AddressOf _cboUsuarioOnItemCheck

    AddHandler _grdLogs.KeyDown, AddressOf _gridKeyDown
    AddHandler _grdLogs.DoubleClickRow, AddressOf _gridDoubleClickRow

    AddHandler dtpFechaInicio.OnFechaCambiar, AddressOf _dtFechaInicioOnFechaCambiar
    AddHandler dtpFechaUltimo.OnFechaCambiar, AddressOf _dtFechaUltimoOnFechaCambiar

    AddHandler tmrActualizar.Tick, AddressOf _tmrActualizarTick
  End Sub

  ''' <summary>
  ''' Worked layout: the start picker sits at 53 with width 175. The end picker's Left is 53 + 175 +
  ''' 16 = 244, and cboArea's Left is 244 + 175 + 16 = 435. cbcTipoAccion spans 175 + 175 + 16 = 366
  ''' under both pickers, so cbcUsuario's Left is 53 + 366 + 16 = 435, aligned with cboArea.
  ''' </summary>
  Private Sub InicializarControlesPosiciones()
    dtpFechaInicio.Left = 53
    dtpFechaInicio.Top = 62
    dtpFechaInicio.Width = 175

    dtpFechaUltimo.Left = dtpFechaInicio.Left + dtpFechaInicio.Width + 16
    dtpFechaUltimo.Top = dtpFechaInicio.Top
    dtpFechaUltimo.Width = dtpFechaInicio.Width

    cboArea.Left = dtpFechaUltimo.Left + dtpFechaUltimo.Width + 16
    cboArea.Top = dtpFechaUltimo.Top
    ' For a control 1000 wide, this gives 1000 - (53 + 435) + 1 = 513. _resize applies the same
    ' formula.
    cboArea.Width = Me.Width - (dtpFechaInicio.Left + cboArea.Left) + 1

    cbcTipoAccion.Top = dtpFechaInicio.Top + 50
    cbcTipoAccion.Left = dtpFechaInicio.Left
    cbcTipoAccion.Width = dtpFechaInicio.Width + dtpFechaUltimo.Width + 16

    cbcUsuario.Top = cbcTipoAccion.Top
    cbcUsuario.Left = cbcTipoAccion.Left + cbcTipoAccion.Width + 16
    ' For a control 1000 wide, this gives 1000 - (53 + 435) = 512.
    cbcUsuario.Width = Me.Width - (cbcTipoAccion.Left + cbcUsuario.Left)


    ' Titles are registered with empty text here. LlevarTexto fills them later by control Name
    ' through _fondoDeControl.LlevarTexto.
    _fondoDeControl.LlevarTextoTitulo(dtpFechaInicio, String.Empty, False)
    _fondoDeControl.LlevarTextoTitulo(dtpFechaUltimo, String.Empty, False)
    _fondoDeControl.LlevarTextoTitulo(cboArea, String.Empty, False)
    _fondoDeControl.LlevarTextoTitulo(cbcUsuario, String.Empty, False)
    _fondoDeControl.LlevarTextoTitulo(cbcTipoAccion, String.Empty, False)


  End Sub

  ''' <summary>
  ''' Builds the area list from the areas the connected user may view. Each area is keyed by its
  ''' translated name in a SortedDictionary, so the list appears alphabetically in the current
  ''' language. SortedDictionary.Add throws ArgumentException if two visible areas translate to the
  ''' same text.
  ''' </summary>
  Private Sub InicializarArea()
    Dim changeLogArea As CysaTo.EntityClasses.ChangeLogAreaEntity = Nothing
    Dim lsChangeLogAreas As CysaTo.CollectionClasses.ChangeLogAreaCollection = Nothing
    Dim sdbtSortedAreas As SortedDictionary(Of String, CysaTo.EntityClasses.ChangeLogAreaEntity) = Nothing
    Dim bPermitirVisualizar As Boolean = False

    cboArea.BeginUpdate()
    cboArea.Clear()


    ' Areas
    lsChangeLogAreas = SoporteChangeLog.ObtenerChangeLogAreas

    ' Ordenamos por nombre
    sdbtSortedAreas = New SortedDictionary(Of String, CysaTo.EntityClasses.ChangeLogAreaEntity)
    For Each changeLogArea In lsChangeLogAreas
      ' Each Case first resets the flag and then ORs in the matching permissions. An area
      ' therefore becomes visible when the user holds any one of its listed permissions.
      Select Case changeLogArea.IdchangeLogArea
        Case enDBChangeLogArea.AccesoCapaDatos
          bPermitirVisualizar = False
          bPermitirVisualizar = bPermitirVisualizar Or SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.LogsAccesoCapaDatosVisualizarProgramador)
          bPermitirVisualizar = bPermitirVisualizar Or SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.LogsAccesoCapaDatosVisualizarTesoreria)
          bPermitirVisualizar = bPermitirVisualizar Or SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.LogsAccesoCapaDatosVisualizarGerencia)

        Case enDBChangeLogArea.Flujo, enDBChangeLogArea.FlujoProyecto, enDBChangeLogArea.FlujoCategoria, enDBChangeLogArea.FlujoSubCategoria, _
             enDBChangeLogArea.FlujoConcepto
          bPermitirVisualizar = False
          bPermitirVisualizar = bPermitirVisualizar Or SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.LogsFlujoVisualizarTesoreria)
          bPermitirVisualizar = bPermitirVisualizar Or SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.LogsFlujoVisualizarGerencia)

        Case enDBChangeLogArea.Oportunidad
          bPermitirVisualizar = False
          bPermitirVisualizar = bPermitirVisualizar Or SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.LogsOportunidadVisualizarTesoreria)
          bPermitirVisualizar = bPermitirVisualizar Or SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.LogsOportunidadVisualizarGerencia)
          bPermitirVisualizar = bPermitirVisualizar Or SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.LogsOportunidadPages)

        Case enDBChangeLogArea.Presupuesto
          bPermitirVisualizar = False
          bPermitirVisualizar = bPermitirVisualizar Or SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.LogsPresupuestoVisualizarTesoreria)
          bPermitirVisualizar = bPermitirVisualizar Or SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.LogsPresupuestoVisualizarGerencia)
          bPermitirVisualizar = bPermitirVisualizar Or SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.LogsPresupuestoVisualizarLogsPresupuestoOportunidad)

        Case enDBChangeLogArea.OrdenDeCompra, enDBChangeLogArea.OrdenDeCompraECM, enDBChangeLogArea.OrdenDeServicio
          bPermitirVisualizar = False
          bPermitirVisualizar = bPermitirVisualizar Or SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.LogsOrdenCompraVisualizarTesoreria)
          bPermitirVisualizar = bPermitirVisualizar Or SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.LogsOrdenCompraVisualizarGerencia)
          bPermitirVisualizar = bPermitirVisualizar Or SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.LogsOrdenCompraVisualizarProgramador)

        Case enDBChangeLogArea.PrimerAviso
          bPermitirVisualizar = False
          bPermitirVisualizar = bPermitirVisualizar Or SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.LogsPrimerAvisoVisualizarTesoreria)
          bPermitirVisualizar = bPermitirVisualizar Or SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.LogsPrimerAvisoVisualizarGerencia)
          bPermitirVisualizar = bPermitirVisualizar Or SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.LogsPrimerAvisoVisualizarProgramador)

        Case enDBChangeLogArea.ComprobanteContable
          bPermitirVisualizar = False
          bPermitirVisualizar = bPermitirVisualizar Or SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.LogsComprobanteContableVisualizarTesoreria)
          bPermitirVisualizar = bPermitirVisualizar Or SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.LogsComprobanteContableVisualizarGerencia)
          bPermitirVisualizar = bPermitirVisualizar Or SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.LogsComprobanteContableVisualizarProgramador)

        Case enDBChangeLogArea.Usuario
          bPermitirVisualizar = False
          bPermitirVisualizar = bPermitirVisualizar Or SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.LogsUsuarioVisualizarGerencia)
          bPermitirVisualizar = bPermitirVisualizar Or SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.LogsUsuarioVisualizarProgramador)
          bPermitirVisualizar = bPermitirVisualizar Or SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.LogsUsuarioVisualizarTesoreria)

      End Select

      If bPermitirVisualizar Then
        ' The translated name is the sort key. The entity is the value, so the loop below reads
        ' the areas back in name order.
        sdbtSortedAreas.Add(TomarTexto(changeLogArea.IdidiomaChangeLogArea), changeLogArea)
      End If
    Next


    For Each changeLogArea In sdbtSortedAreas.Values
      ' The text id is stored so that LlevarTexto can retranslate the item through
      ' IDIdiomaNombreItem. The area id is stored as ItemID, which _CDS_ModLogs,
      ' ManejarVisualizarLogsParaItem and ActualizarDataDelGridLogs read.
      cboArea.AgregarItem(New RalvoNia.SimpleItem(changeLogArea.IdidiomaChangeLogArea, TomarTexto(changeLogArea.IdidiomaChangeLogArea), changeLogArea.IdchangeLogArea))
    Next

    cboArea.EndUpdate()

    ' Shows a placeholder only when there is something to choose. With no area selected,
    ' ActualizarDataDelGridLogs sets bHayErrores and leaves the grid empty.
    If cboArea.ListItems.Count > 0 Then
      cboArea.Text = "(" & TomarTexto(17001) & ")"
    End If
  End Sub

  ''' <summary>
  ''' Fills the action-type check list with every action type, without any permission filter, sorted
  ''' by translated name. A duplicate translated name makes SortedDictionary.Add throw.
  ''' </summary>
  Private Sub InicializarTipo()
    Dim itemCheck As RalvoNia.SimpleItemCheckList = Nothing
    Dim bPermitirVisualizar As Boolean = False
    Dim sdbtSortedChangeLogAccionTipos As SortedDictionary(Of String, CysaTo.EntityClasses.ChangeLogAccionTipoEntity) = Nothing

    Dim changeLogAccionTipos As CysaTo.CollectionClasses.ChangeLogAccionTipoCollection = Nothing
    Dim changeLogAccionTipo As CysaTo.EntityClasses.ChangeLogAccionTipoEntity = Nothing

    ' These texts are set again in LlevarTexto, so they follow language changes.
    cbcTipoAccion.NingunItemSeleccionadoText = "(" & TomarTexto(17002) & ")"
    cbcTipoAccion.ItemTodosTexto = "[" & TomarTexto(17000) & "]"
    cbcTipoAccion.NroItemsMostrar = 6

    cbcTipoAccion.BeginUpdate()
    cbcTipoAccion.Clear()
    ' Shows the "all" entry. When it is selected, ActualizarDataDelGridLogs sends -99 in place of
    ' individual ids.
    cbcTipoAccion.ItemTodosMostrar = True

    changeLogAccionTipos = SoporteChangeLog.ObtenerChangeLogAccionTipos

    ' Ordenamos por nombre
    sdbtSortedChangeLogAccionTipos = New SortedDictionary(Of String, CysaTo.EntityClasses.ChangeLogAccionTipoEntity)
    For Each changeLogAccionTipo In changeLogAccionTipos
      sdbtSortedChangeLogAccionTipos.Add(TomarTexto(changeLogAccionTipo.IdidiomaChangeLogAccionTipo), changeLogAccionTipo)
    Next

    ' Agregamos
    For Each changeLogAccionTipo In sdbtSortedChangeLogAccionTipos.Values
      cbcTipoAccion.AgregarItem(changeLogAccionTipo.IdidiomaChangeLogAccionTipo, TomarTexto(changeLogAccionTipo.IdidiomaChangeLogAccionTipo), changeLogAccionTipo.IdchangeLogAccionTipo, True, changeLogAccionTipo)
    Next

    cbcTipoAccion.EndUpdate()
  End Sub

  ''' <summary>
  ''' Fills the user check list sorted by NombreUsuario. A text id of -1 is passed because user
  ''' names are not translated, and LlevarTexto does not retranslate this list. Two users with the
  ''' same name make SortedDictionary.Add throw.
  ''' </summary>
  Private Sub InicializarUsuario()
    Dim usuarioItemCheck As RalvoNia.SimpleItemCheckList = Nothing
    Dim bPermitirVisualizar As Boolean = False

    Dim usuarios As CysaTo.CollectionClasses.UsuarioCollection = Nothing
    Dim usuario As CysaTo.EntityClasses.UsuarioEntity = Nothing
    Dim sdbtSortedUsuarios As SortedDictionary(Of String, CysaTo.EntityClasses.UsuarioEntity) = Nothing

    cbcUsuario.NingunItemSeleccionadoText = "(" & TomarTexto(17002) & ")"
    cbcUsuario.ItemTodosTexto = "[" & TomarTexto(17000) & "]"
    cbcUsuario.NroItemsMostrar = 6

    cbcUsuario.BeginUpdate()
    cbcUsuario.Clear()
    cbcUsuario.ItemTodosMostrar = True

    usuarios = SoporteUsuarios.ObtenerUsuarios(False)

    ' Ordenamos por nombre
    sdbtSortedUsuarios = New SortedDictionary(Of String, CysaTo.EntityClasses.UsuarioEntity)
    For Each usuario In usuarios
      sdbtSortedUsuarios.Add(usuario.NombreUsuario, usuario)
    Next

    ' Agregamos
    For Each usuario In sdbtSortedUsuarios.Values
      cbcUsuario.AgregarItem(-1, usuario.NombreUsuario, usuario.Idusuario, True, usuario)
    Next

    cbcUsuario.EndUpdate()
  End Sub

  ''' <summary>
  ''' Sets both pickers to today, with today as the latest allowed day. The earliest day is one year
  ''' before the first day of the current period, unless that falls before FechaSaldoInicial. For
  ''' example, if the opening balance is six months before the period start, the year-back date is
  ''' earlier, so FechaSaldoInicial becomes the minimum.
  ''' </summary>
  Private Sub LlevarCalendarios()
    Dim empresaActual As EmpresaSeleccionada = Nothing

    ' Initialize may raise OnFechaCambiar. This flag lets those handlers run without restarting
    ' tmrActualizar.
    _bIsUpdatingControls = True

    empresaActual = SistemaPreferencias.EmpresaSeleccionada

    If empresaActual.FechaPrimerDiaPeriodoEnCurso.AddYears(-1) >= empresaActual.FechaSaldoInicial Then
      dtpFechaInicio.Initialize(Date.Today, empresaActual.FechaPrimerDiaPeriodoEnCurso.AddYears(-1), Date.Today)
    Else
      dtpFechaInicio.Initialize(Date.Today, empresaActual.FechaSaldoInicial, Date.Today)
    End If

    ' The end picker reuses the start picker's minimum, so both pickers share the same allowed
    ' range.
    dtpFechaUltimo.Initialize(Date.Today, dtpFechaInicio.FechaMin, Date.Today)

    _bIsUpdatingControls = False
  End Sub

#End Region

#Region "Llevar Texto y Estilo de Texto"

  ''' <summary>
  ''' Reapplies translations to the header, field titles, grid headers, column selector, existing
  ''' rows and list items without reloading data. The Usuario cells are left alone because they hold
  ''' untranslated user names.
  ''' </summary>
  Private Sub LlevarTexto()
    Dim changeLog As CysaTo.EntityClasses.ChangeLogEntity = Nothing

    Dim itemSimple As SimpleItem = Nothing
    Dim itemSimpleCheckList As RalvoNia.SimpleItemCheckList = Nothing

    Dim row As UltraGridRow = Nothing

    ' Area
    Me.HeaderName = TomarTexto(4208)

    _fondoDeControl.LlevarTexto(dtpFechaInicio.Name, TomarTexto(12010))
    _fondoDeControl.LlevarTexto(dtpFechaUltimo.Name, TomarTexto(12011))
    _fondoDeControl.LlevarTexto(cboArea.Name, TomarTexto(12005))
    _fondoDeControl.LlevarTexto(cbcUsuario.Name, TomarTexto(42400))
    _fondoDeControl.LlevarTexto(cbcTipoAccion.Name, TomarTexto(12017))

    _grdLogs.DisplayLayout.Bands(0).Columns(COL_Fecha).Header.Caption = TomarTexto(12016)
    _grdLogs.DisplayLayout.Bands(0).Columns(COL_Fecha).Header.ToolTipText = TomarTexto(43400)
    _grdLogs.DisplayLayout.Bands(0).Columns(COL_Area).Header.Caption = TomarTexto(12005)
    _grdLogs.DisplayLayout.Bands(0).Columns(COL_Area).Header.ToolTipText = TomarTexto(43401)
    _grdLogs.DisplayLayout.Bands(0).Columns(COL_Usuario).Header.Caption = TomarTexto(42400)
    _grdLogs.DisplayLayout.Bands(0).Columns(COL_Usuario).Header.ToolTipText = TomarTexto(43402)
    _grdLogs.DisplayLayout.Bands(0).Columns(COL_TipoAccion).Header.Caption = TomarTexto(12017)
    _grdLogs.DisplayLayout.Bands(0).Columns(COL_TipoAccion).Header.ToolTipText = TomarTexto(43403)
    _grdLogs.DisplayLayout.Bands(0).Columns(COL_Accion).Header.Caption = TomarTexto(42401)
    _grdLogs.DisplayLayout.Bands(0).Columns(COL_Accion).Header.ToolTipText = TomarTexto(43404)

    _selectorColumnaLogs.LlevatTexto(COL_Fecha, TomarTexto(12016))
    _selectorColumnaLogs.LlevatTexto(COL_Area, TomarTexto(12005))
    _selectorColumnaLogs.LlevatTexto(COL_Usuario, TomarTexto(42400))
    _selectorColumnaLogs.LlevatTexto(COL_TipoAccion, TomarTexto(12017))
    _selectorColumnaLogs.LlevatTexto(COL_Accion, TomarTexto(42401))

    ' Each row's Tag holds the ChangeLogEntity set by LlevarLogsAlGrid. The cells are rebuilt from
    ' that entity, while the Fecha cell's Tag keeps the raw date used for sorting.
    For Each row In _grdLogs.Rows
      changeLog = CType(row.Tag, CysaTo.EntityClasses.ChangeLogEntity)

      row.Cells(COL_Fecha).Value = ObtenerFechaCortoYTiempo(changeLog.FechaCambioChangeLog)
      row.Cells(COL_Area).Value = TomarTexto(changeLog.GetSingleChangeLogArea().IdidiomaChangeLogArea)
      row.Cells(COL_TipoAccion).Value = TomarTexto(changeLog.GetSingleChangeLogAccionTipo().IdidiomaChangeLogAccionTipo)
      row.Cells(COL_Accion).Value = TomarTextoParaChangeLog(changeLog.DetalleChangeLog)
    Next

    For Each itemSimple In cboArea.ListItems
      itemSimple.NombreItem = TomarTexto(itemSimple.IDIdiomaNombreItem)
    Next

    ' The placeholder is restored only when nothing is selected, so a chosen area keeps its own
    ' text.
    If cboArea.ListItems.Count > 0 And cboArea.SelectedIndex = -1 Then
      cboArea.Text = "(" & TomarTexto(17001) & ")"
    End If

    cbcTipoAccion.NingunItemSeleccionadoText = "(" & TomarTexto(17002) & ")"
    cbcTipoAccion.ItemTodosTexto = "[" & TomarTexto(17000) & "]"
    For Each itemSimpleCheckList In cbcTipoAccion.ListItems
      itemSimpleCheckList.NombreItem = TomarTexto(itemSimpleCheckList.IDIdiomaNombreItem)
    Next

    cbcUsuario.NingunItemSeleccionadoText = "(" & TomarTexto(17002) & ")"
    cbcUsuario.ItemTodosTexto = "[" & TomarTexto(17000) & "]"

    dtpFechaInicio.LlevarTexto()
    dtpFechaUltimo.LlevarTexto()
  End Sub

  ''' <summary>
  ''' Recomputes the vertical layout from SchemaFuente metrics. For example, with
  ''' CamposTitulosFuenteTamano = 10, CampoIncrementoVerticalConCabecera = 50 and CampoTamano = 20,
  ''' yGrid is 54 + 10 + 50 + 20 = 134. The boxes then become (0, 134) and (151, -1), the grid's Top
  ''' becomes 204 and its Height becomes Me.Height - 256.
  ''' </summary>
  Private Sub LlevarEstiloTexto()
    Dim altura As Integer = -1
    Dim yGrid As Integer = -1

    altura = 11 + SchemaFuente.CampoDistanciaATitulo
    GridSkinBase.LlevarGridAltura(_grdLogs)

    dtpFechaInicio.Font = SchemaFuente.FuenteCamposContenido
    dtpFechaUltimo.Font = SchemaFuente.FuenteCamposContenido
    cboArea.Font = SchemaFuente.FuenteCamposContenido
    cbcTipoAccion.Font = SchemaFuente.FuenteCamposContenido
    cbcUsuario.Font = SchemaFuente.FuenteCamposContenido

    dtpFechaInicio.HeightFixed = SchemaFuente.CampoTamano
    dtpFechaUltimo.HeightFixed = SchemaFuente.CampoTamano
    cbcUsuario.HeightFixed = SchemaFuente.CampoTamano
    cboArea.HeightFixed = SchemaFuente.CampoTamano
    cbcTipoAccion.HeightFixed = SchemaFuente.CampoTamano

    cbcUsuario.ItemHeight = SchemaFuente.CampoTamanoItem
    cboArea.ItemHeight = SchemaFuente.CampoTamanoItem
    cbcTipoAccion.ItemHeight = SchemaFuente.CampoTamanoItem

    dtpFechaInicio.Top = 52 + SchemaFuente.CamposTitulosFuenteTamano

    dtpFechaUltimo.Top = dtpFechaInicio.Top
    cboArea.Top = dtpFechaInicio.Top
    cbcTipoAccion.Top = dtpFechaInicio.Top + SchemaFuente.CampoIncrementoVerticalConCabecera
    cbcUsuario.Top = cbcTipoAccion.Top

    ' Clears the old boxes first so the two new boxes replace them instead of adding to them.
    _fondoDeControl.BackgroundClear()


    yGrid = 54 + SchemaFuente.CamposTitulosFuenteTamano + SchemaFuente.CampoIncrementoVerticalConCabecera * 1 + SchemaFuente.CampoTamano
    _fondoDeControl.BackgroundDefineBox(True, Me.Size, 0, yGrid, 0, -1)
    _fondoDeControl.BackgroundDefineBox(True, Me.Size, 17 + yGrid, -1, 0, -1)

    _grdLogs.Top = 70 + yGrid
    ' Stretches the grid down to 52 above the bottom of the control.
    _grdLogs.Height = Me.Height - (52 + _grdLogs.Top)

    Me.Invalidate()
  End Sub

#End Region

#Region "Conexiones Dinámicas Cliente/Servidor - Lectura"

  ''' <summary>
  ''' A language change only retranslates the screen; no data is reloaded.
  ''' </summary>
  Private Sub _CDS_ActIdioma(ByVal obj As Object)
    LlevarTexto()
  End Sub

  ''' <summary>
  ''' A different user can have different permissions and preferences. This handler cancels any
  ''' queued reload, resets the calendars, texts and layout, and rebuilds all three lists. It then
  ''' reloads without keeping the previous user's active row.
  ''' </summary>
  Private Sub _CDS_ActUsuarioConectado(ByVal data As Object)
    tmrActualizar.Stop()

    LlevarCalendarios()
    LlevarTexto()
    LlevarEstiloTexto()

    InicializarArea()
    InicializarTipo()
    InicializarUsuario()

    ActualizarDataDelGridLogs(False)
  End Sub

  ''' <summary>
  ''' The area list is rebuilt because only that list depends on permissions. The tools are then
  ''' refreshed.
  ''' </summary>
  Private Sub _CDS_ModUsuarioActPermisos(ByVal data As Object)
    InicializarArea()

    ActualizarHabilitacionYTooltipsParaHerramientas()
  End Sub

  ''' <summary>
  ''' The payload is the id of the area whose logs changed. The grid reloads, keeping its active
  ''' row, only when that id matches the selected area.
  ''' </summary>
  Private Sub _CDS_ModLogs(ByVal data As Object)
    Dim iIDChangeLogArea As Integer = -1
    Dim bActualizar As Boolean = False

    iIDChangeLogArea = CType(data, Integer)

    If Not cboArea.SelectedItem Is Nothing Then
      If cboArea.SelectedItem.ItemID = iIDChangeLogArea Then
        bActualizar = True
      End If

      If bActualizar Then
        ActualizarDataDelGridLogs(True)
      End If
    End If
  End Sub

  ''' <summary>
  ''' The payload says whether a viewer screen is open. Both tools and the grid's Enter and
  ''' double-click actions check this value.
  ''' </summary>
  Private Sub _CDS_ActPlugInPantallaAbierta(ByVal data As Object)
    PlugInPantallaAbierta = CType(data, Boolean)

    ActualizarHabilitacionYTooltipsParaHerramientas()
  End Sub

  Private Sub _CDS_ModDiaNoLaborables(ByVal data As Object)
    dtpFechaInicio.DiaNoLaborables = SistemaPreferencias.EmpresaSeleccionada.DiaNoLaborableDia
    dtpFechaUltimo.DiaNoLaborables = SistemaPreferencias.EmpresaSeleccionada.DiaNoLaborableDia
  End Sub

  ''' <summary>
  ''' A period change can move FechaPrimerDiaPeriodoEnCurso, so the pickers' limits are recomputed.
  ''' </summary>
  Private Sub _CDS_ModPeriodos(ByVal data As Object)
    LlevarCalendarios()
  End Sub

  Private Sub _CDS_ModUsuarioActColorDiasNoLaborables(ByVal data As Object)
    dtpFechaInicio.LlevarColorTextoDiaNoLaborables()
    dtpFechaUltimo.LlevarColorTextoDiaNoLaborables()
  End Sub

  Private Sub _CDS_ModEmpresaActSabadoDiaLaborable(ByVal data As Object)
    dtpFechaInicio.SabadoEsDiaNoLaboral = SistemaPreferencias.EmpresaSeleccionada.ParametroSabadoEsDiaNoLaboral
    dtpFechaUltimo.SabadoEsDiaNoLaboral = SistemaPreferencias.EmpresaSeleccionada.ParametroSabadoEsDiaNoLaboral
  End Sub

  Private Sub _CDS_ModUsuarioActPresentacionVisual(ByVal data As Object)
    LlevarEstiloTexto()
  End Sub

  ''' <summary>
  ''' When the day rolls over, both pickers move to the new today.
  ''' </summary>
  Private Sub _CDS_ActDiaNuevo(ByVal data As Object)
    dtpFechaInicio.LlevarHoy()
    dtpFechaUltimo.LlevarHoy()
  End Sub

#End Region

#Region "Implementación de Toolbar"

  ''' <summary>
  ''' Both tools are enabled only when the grid has rows, a row is active and no viewer is open. The
  ''' disabled tooltip reports the first failing check in that order. The method does nothing while
  ''' hidden or loading, which is why ActualizarDataDelGridLogs clears IsLoading before calling it.
  ''' </summary>
  Protected Overrides Sub ActualizarHabilitacionYTooltipsParaHerramientas()
    Dim bHayItems As Boolean = False
    Dim bItemSeleccionado As Boolean = False

    Dim bTieneElPermisso As Boolean = False

    Dim strTextoTooltip As String = String.Empty
    Dim strTooltipDeshabilitado As String = String.Empty

    Dim usuarioConectadoActual As AlroVio.UsuarioConectado = Nothing

    If Not Me.EsVisible Then
      Exit Sub
    End If

    If Me.IsLoading Then
      Exit Sub
    End If

    usuarioConectadoActual = SistemaPreferencias.UsuarioConectado


    bHayItems = _grdLogs.Rows.Count > 0
    bItemSeleccionado = Not _grdLogs.ActiveRow Is Nothing


    ' LogsVisualizarLogs
    bTieneElPermisso = True
    ' PermiteVisualizarLogs and PermiteVisualizar are base members. They are passed to the base
    ' overload below together with the tooltip texts.
    PermiteVisualizarLogs = Not PlugInPantallaAbierta And bHayItems And bItemSeleccionado

    strTextoTooltip = TomarTexto(42200)
    strTooltipDeshabilitado = String.Empty
    If Not bHayItems Then
      strTooltipDeshabilitado = TomarTexto(14001)
    ElseIf Not bItemSeleccionado Then
      strTooltipDeshabilitado = TomarTexto(14002)
    ElseIf PlugInPantallaAbierta Then
      strTooltipDeshabilitado = TomarTexto(14000)
    End If

    ' F7 is the shortcut for this tool and F8 is the shortcut for the details tool.
    ActualizarHabilitacionYTooltipsParaHerramientas(HER_LogsVisualizarLogs, bTieneElPermisso, PermiteVisualizarLogs, strTextoTooltip, strTooltipDeshabilitado, Shortcut.F7)


    ' LogsVisualizarDetallesLog
    bTieneElPermisso = True
    PermiteVisualizar = Not PlugInPantallaAbierta And bHayItems And bItemSeleccionado

    strTextoTooltip = TomarTexto(42201)
    strTooltipDeshabilitado = String.Empty
    If Not bHayItems Then
      strTooltipDeshabilitado = TomarTexto(14001)
    ElseIf Not bItemSeleccionado Then
      strTooltipDeshabilitado = TomarTexto(14002)
    ElseIf PlugInPantallaAbierta Then
      strTooltipDeshabilitado = TomarTexto(14000)
    End If

    ActualizarHabilitacionYTooltipsParaHerramientas(HER_LogsVisualizarDetallesLog, bTieneElPermisso, PermiteVisualizar, strTextoTooltip, strTooltipDeshabilitado, Shortcut.F8)

  End Sub

  ''' <summary>
  ''' Maps a clicked tool key to its handler. Unknown keys are ignored.
  ''' </summary>
  Protected Overrides Sub HerramientaActivada(ByVal strNombreDeHerramienta As String)
    Select Case strNombreDeHerramienta

      Case HER_LogsVisualizarLogs
        ManejarVisualizarLogsParaItem()

      Case HER_LogsVisualizarDetallesLog
        ManejarVisualizarDetallesLog()

    End Select
  End Sub

#End Region

#Region "Pantallas"

  ''' <summary>
  ''' Both viewers set VisualizarLogs. _FormClosed has only a Case Else branch, so every value leads
  ''' to the same disposal.
  ''' </summary>
  Private Enum enActualPantallaAccion
    Nada
    VisualizarLogs
  End Enum

  ''' <summary>
  ''' Holds the single open viewer. It is set on open and reset to Nothing in _FormClosed.
  ''' </summary>
  Private _frmActualPantalla As Form = Nothing
  Private _actualPantallaAccion As enActualPantallaAccion = enActualPantallaAccion.Nada

  ''' <summary>
  ''' Opens frmLogsVisualizar modelessly for the selected area and the active row's IditemChangeLog.
  ''' Rows exist only after a load that had an area selected.
  ''' </summary>
  Private Sub ManejarVisualizarLogsParaItem()
    If Not _grdLogs.ActiveRow Is Nothing Then
      _frmActualPantalla = New frmLogsVisualizar(CType(cboArea.SelectedItem.ItemID, enDBChangeLogArea), CType(_grdLogs.ActiveRow.Tag, CysaTo.EntityClasses.ChangeLogEntity).IditemChangeLog, True)
      _frmActualPantalla.Show(Me)
      _actualPantallaAccion = enActualPantallaAccion.VisualizarLogs
      AddHandler _frmActualPantalla.FormClosed, AddressOf _FormClosed
      ' Sends True so that PlugInPantallaAbierta disables the tools and the grid shortcuts until
      ' _FormClosed sends False.
      Me._CDSEnviar(enCDS.ActPlugInPantallaAbierta, True, True)
    End If
  End Sub

  ''' <summary>
  ''' Opens the detail viewer for the active row's entity. The toolbar tool, Enter and double-click
  ''' all lead here.
  ''' </summary>
  Private Sub ManejarVisualizarDetallesLog()
    If Not _grdLogs.ActiveRow Is Nothing Then
      _frmActualPantalla = New frmLogDetalles(CType(_grdLogs.ActiveRow.Tag, CysaTo.EntityClasses.ChangeLogEntity), True)
      _frmActualPantalla.Show(Me)
      _actualPantallaAccion = enActualPantallaAccion.VisualizarLogs
      AddHandler _frmActualPantalla.FormClosed, AddressOf _FormClosed
      Me._CDSEnviar(enCDS.ActPlugInPantallaAbierta, True, True)
    End If
  End Sub

  ''' <summary>
  ''' The handler is unhooked before disposing, so the disposed form no longer references this
  ''' control. The field is then cleared, and False is sent to re-enable the tools.
  ''' </summary>
  Private Sub _FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
    RemoveHandler _frmActualPantalla.FormClosed, AddressOf _FormClosed

    Select Case _actualPantallaAccion
      Case Else
        _frmActualPantalla.Dispose()

    End Select

    _frmActualPantalla = Nothing

    Me._CDSEnviar(enCDS.ActPlugInPantallaAbierta, False, True)
  End Sub

#End Region

#Region "Manejo de Eventos de Controles"

  ''' <summary>
  ''' cbcUsuario keeps at least 100 width by taking space from cbcTipoAccion. For W = 1000, iWidth =
  ''' 1000 - (106 + 175 + 175 + 32) = 512, so cbcUsuario gets 512 and cbcTipoAccion keeps 366. For W
  ''' = 550, iWidth = 62, so cbcUsuario gets 100 and cbcTipoAccion gets 366 - 38 = 328.
  ''' </summary>
  Private Sub _resize(ByVal sender As Object, ByVal e As EventArgs)
    Dim iWidth As Integer = -1
    cboArea.Width = Me.Width - (dtpFechaInicio.Left + cboArea.Left) + 1

    iWidth = Me.Width - (cbcTipoAccion.Left * 2 + dtpFechaInicio.Width + dtpFechaUltimo.Width + 16 + 16)

    If iWidth > 100 Then
      cbcUsuario.Width = iWidth
      cbcTipoAccion.Width = dtpFechaInicio.Width + dtpFechaUltimo.Width + 16
    Else
      cbcUsuario.Width = 100
      cbcTipoAccion.Width = dtpFechaInicio.Width + dtpFechaUltimo.Width + 16 - (100 - iWidth)
    End If

    ' cbcUsuario's Left is recomputed because cbcTipoAccion's width may have just changed.
    cbcUsuario.Left = cbcTipoAccion.Left + cbcTipoAccion.Width + 16


    ' Resizes the title areas to match the new widths of these two fields.
    _fondoDeControl.LlevarTextoTituloTamano(cboArea)
    _fondoDeControl.LlevarTextoTituloTamano(cbcUsuario)
  End Sub

  ''' <summary>
  ''' Restarting the timer delays the reload until the user stops changing filters.
  ''' </summary>
  Private Sub _cboAreaOnSelectedItemChanged(ByVal sender As GTComboBoxDropDownList, ByVal item As SimpleItem)
    If EsInicializar Then
      tmrActualizar.Stop()
      tmrActualizar.Start()
    End If
  End Sub

  ''' <summary>
  ''' IsLoading acts as a re-entry guard. Setting dtpFechaUltimo below raises the other date
  ''' handler, which returns at once, and a date change made during a grid load is ignored. Moving
  ''' the start past the end pushes the end forward, so start &lt;= end always holds.
  ''' </summary>
  Private Sub _dtFechaInicioOnFechaCambiar(ByVal sender As GTComboBoxCalendario, ByVal dtFechaNuevo As Date)
    If EsInicializar And Not IsLoading Then
      IsLoading = True

      If dtpFechaUltimo.DiaSelecionado < dtpFechaInicio.DiaSelecionado Then
        dtpFechaUltimo.DiaSelecionado = dtpFechaInicio.DiaSelecionado
      End If

      ' During LlevarCalendarios only the start <= end rule is applied; no reload is queued.
      If Not _bIsUpdatingControls Then
        tmrActualizar.Stop()
        tmrActualizar.Start()
      End If

      IsLoading = False
    End If
  End Sub

  ''' <summary>
  ''' This handler mirrors the start-date handler: moving the end before the start pulls the start
  ''' back to the same day.
  ''' </summary>
  Private Sub _dtFechaUltimoOnFechaCambiar(ByVal sender As GTComboBoxCalendario, ByVal dtFechaNuevo As Date)
    If EsInicializar And Not IsLoading Then
      IsLoading = True

      If dtpFechaInicio.DiaSelecionado > dtpFechaUltimo.DiaSelecionado Then
        dtpFechaInicio.DiaSelecionado = dtpFechaUltimo.DiaSelecionado
      End If

      If Not _bIsUpdatingControls Then
        tmrActualizar.Stop()
        tmrActualizar.Start()
      End If

      IsLoading = False
    End If
  End Sub

  ''' <summary>
  ''' Checking or unchecking an action type queues a reload.
  ''' </summary>
  Private Sub _cboTipoAccionOnItemCheck(ByVal sender As GTComboBoxCheck, ByVal item As SimpleItemCheckList)
    If EsInicializar Then
      tmrActualizar.Stop()
      tmrActualizar.Start()
    End If
  End Sub

  ''' <summary>
  ''' Checking or unchecking a user queues a reload.
  ''' </summary>
  Private Sub _cboUsuarioOnItemCheck(ByVal sender As GTComboBoxCheck, ByVal item As SimpleItemCheckList)
    If EsInicializar Then
      tmrActualizar.Stop()
      tmrActualizar.Start()
    End If
  End Sub

  ''' <summary>
  ''' Enter with no modifier opens the same detail viewer as a double-click, but only while no
  ''' viewer is open.
  ''' </summary>
  Private Sub _gridKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
    If Not Me.PlugInPantallaAbierta Then
      If e.Modifiers = Keys.None Then
        Select Case e.KeyCode
          Case Keys.Enter
            ManejarVisualizarDetallesLog()
        End Select
      End If
    End If
  End Sub

  Private Sub _gridDoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs)
    If Not Me.PlugInPantallaAbierta Then
      ManejarVisualizarDetallesLog()
    End If
  End Sub

  ''' <summary>
  ''' The timer is stopped first, so it fires once per burst of changes. The reload keeps the active
  ''' row when it is still present.
  ''' </summary>
  Private Sub _tmrActualizarTick(ByVal sender As Object, ByVal e As EventArgs)
    tmrActualizar.Stop()
    ActualizarDataDelGridLogs(True)
  End Sub

  ''' <summary>
  ''' Rebinds the grid to a new UltraDataSource holding five string columns. It then adds grid
  ''' columns with the same keys, which control order, width, alignment and membership in the column
  ''' selector. IsLoading is held true for the whole rebuild.
  ''' </summary>
  Private Sub InicializarGridColumnasLogs()
    Dim grdBand As UltraGridBand = _grdLogs.DisplayLayout.Bands(0)
    Dim grdColumn As UltraGridColumn = Nothing
    Dim dataSource As UltraDataSource = Nothing

    IsLoading = True

    _selectorColumnaLogs.Clear()
    ' The selector is recreated after Clear so that it is bound to the grid with the new columns.
    _selectorColumnaLogs = New SelectorColumna(_grdLogs)

    dataSource = New UltraDataSource
    ' The grid columns added below are matched to these data-source columns by key.
    _grdLogs.DataSource = dataSource
    _grdLogs.BeginInit()
    dataSource.BeginInit()

    ' Columnas
    dataSource.Band.Columns.Add(COL_Fecha, GetType(String))
    dataSource.Band.Columns.Add(COL_Area, GetType(String))
    dataSource.Band.Columns.Add(COL_Usuario, GetType(String))
    dataSource.Band.Columns.Add(COL_TipoAccion, GetType(String))
    dataSource.Band.Columns.Add(COL_Accion, GetType(String))


    ' Columnas
    grdColumn = New UltraGridColumn(COL_Fecha)
    grdColumn.Header.VisiblePosition = 0
    ' Widths here act as relative proportions of the starting layout, with a minimum of 20 per
    ' column.
    grdColumn.Width = 40
    grdColumn.MinWidth = 20
    grdColumn.Header.Appearance.TextHAlign = HAlign.Left
    grdColumn.CellAppearance.TextHAlign = HAlign.Left
    grdColumn.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.None
    grdBand.Columns.AddRange(New Object() {grdColumn})
    _selectorColumnaLogs.AddGridColumnToSelector(grdColumn.Key, String.Empty)
    ' While the grid scrolls, the scroll tip shows this column's value.
    _grdLogs.DisplayLayout.Bands(0).ScrollTipField = grdColumn.Key

    grdColumn = New UltraGridColumn(COL_Area)
    grdColumn.Header.VisiblePosition = 1
    grdColumn.Width = 40
    grdColumn.MinWidth = 20
    grdColumn.Header.Appearance.TextHAlign = HAlign.Left
    grdColumn.CellAppearance.TextHAlign = HAlign.Left
    grdBand.Columns.AddRange(New Object() {grdColumn})
    _selectorColumnaLogs.AddGridColumnToSelector(grdColumn.Key, String.Empty)

    grdColumn = New UltraGridColumn(COL_Usuario)
    grdColumn.Header.VisiblePosition = 2
    grdColumn.Width = 20
    grdColumn.MinWidth = 20
    grdColumn.Header.Appearance.TextHAlign = HAlign.Left
    grdColumn.CellAppearance.TextHAlign = HAlign.Left
    grdBand.Columns.AddRange(New Object() {grdColumn})
    _selectorColumnaLogs.AddGridColumnToSelector(grdColumn.Key, String.Empty)

    grdColumn = New UltraGridColumn(COL_TipoAccion)
    grdColumn.Header.VisiblePosition = 3
    grdColumn.Width = 20
    grdColumn.MinWidth = 20
    grdColumn.Header.Appearance.TextHAlign = HAlign.Left
    grdColumn.CellAppearance.TextHAlign = HAlign.Left
    grdBand.Columns.AddRange(New Object() {grdColumn})
    _selectorColumnaLogs.AddGridColumnToSelector(grdColumn.Key, String.Empty)

    grdColumn = New UltraGridColumn(COL_Accion)
    grdColumn.Header.VisiblePosition = 4
    grdColumn.Width = 100
    grdColumn.MinWidth = 20
    grdColumn.Header.Appearance.TextHAlign = HAlign.Left
    grdColumn.CellAppearance.TextHAlign = HAlign.Left
    grdBand.Columns.AddRange(New Object() {grdColumn})
    _selectorColumnaLogs.AddGridColumnToSelector(grdColumn.Key, String.Empty)


    ' EndInit is called in the reverse order of BeginInit, data source first and grid last.
    dataSource.EndInit()
    _grdLogs.EndInit()

    IsLoading = False
  End Sub

  ''' <summary>
  ''' Reloads the grid from the current filters. When bEvitarReseleccionarActivo is True and no id
  ''' is passed, the active row's IdchangeLog is remembered and reselected after the load. When it
  ''' is False or the id is missing, the first row becomes active.
  ''' </summary>
  Private Sub ActualizarDataDelGridLogs(ByVal bEvitarReseleccionarActivo As Boolean, Optional ByVal iActivoItemID As Integer = -1)

    Dim data(4) As Object

    Dim usuarioConectadoActual As AlroVio.UsuarioConectado = Nothing

    Dim empresa As CysaTo.EntityClasses.EmpresaEntity = Nothing

    Dim empresaActual As EmpresaSeleccionada = Nothing

    Dim usuario As CysaTo.EntityClasses.UsuarioEntity = Nothing

    Dim dtFechaInicio As Date = Nothing
    Dim dtFechaUltimo As Date = Nothing

    Dim iIDArea As Integer = -1
    Dim lsChangeLogAccionTipo As List(Of Integer) = Nothing
    Dim lsUsuario As List(Of Integer) = Nothing
    Dim changeLogaccionTipoSelecionado As RalvoNia.SimpleItemCheckList = Nothing
    Dim usuarioSelecionado As RalvoNia.SimpleItemCheckList = Nothing

    Dim bHayErrores As Boolean = False

    Dim frmEspera As ElviLin.frmEspera = Nothing

    Dim currentActiveRowAfterUpdate As UltraGridRow = Nothing
    Dim workerBase As ThreadLlevarLogs = Nothing
    Dim LogThread As Thread = Nothing

    IsLoading = True



    ' The active row is captured only when keeping it is requested, a row is active and the caller
    ' gave no id.
    If bEvitarReseleccionarActivo AndAlso Not _grdLogs.ActiveRow Is Nothing And iActivoItemID < 0 Then
      iActivoItemID = CType(_grdLogs.ActiveRow.Tag, CysaTo.EntityClasses.ChangeLogEntity).IdchangeLog
    End If

    empresaActual = SistemaPreferencias.EmpresaSeleccionada
    empresa = SistemaPreferencias.EmpresaSeleccionada.Empresa

    usuarioConectadoActual = SistemaPreferencias.UsuarioConectado
    usuario = SistemaPreferencias.UsuarioConectado.Usuario

    ' Controles
    dtFechaInicio = dtpFechaInicio.DiaSelecionado
    dtFechaUltimo = dtpFechaUltimo.DiaSelecionado

    ' With no area selected, nothing is fetched and the grid ends up empty.
    If Not cboArea.SelectedItem Is Nothing Then
      iIDArea = cboArea.SelectedItem.ItemID
    Else
      iIDArea = -1
      bHayErrores = True
    End If

    lsChangeLogAccionTipo = New List(Of Integer)
    lsUsuario = New List(Of Integer)

    ' -99 stands for "all" in the filter lists passed to ObtenerChangeLogs. An empty explicit
    ' selection sets bHayErrores and skips the fetch.
    If cbcTipoAccion.ItemTodosMostrarSelecionada Then
      ' Seleciono "Todos"
      lsChangeLogAccionTipo.Add(-99)
    Else
      For Each changeLogaccionTipoSelecionado In cbcTipoAccion.CheckedItems
        lsChangeLogAccionTipo.Add(changeLogaccionTipoSelecionado.ItemID)
      Next
      bHayErrores = bHayErrores Or lsChangeLogAccionTipo.Count = 0
    End If

    If cbcUsuario.ItemTodosMostrarSelecionada Then
      ' Seleciono "Todos"
      lsUsuario.Add(-99)
    Else
      For Each usuarioSelecionado In cbcUsuario.CheckedItems
        lsUsuario.Add(usuarioSelecionado.ItemID)
      Next
      bHayErrores = bHayErrores Or lsUsuario.Count = 0
    End If

    ' Agregamos cada uno al grid
    _grdLogs.BeginUpdate()

    ' Rows are cleared even when the filters are invalid, so the grid never shows results from
    ' older filters.
    CType(_grdLogs.DataSource, UltraDataSource).Rows.Clear()
    ' SortParaFechaTag compares the dates held in the cells' Tags, so sorting follows the stored
    ' date and not the display string.
    _grdLogs.DisplayLayout.Bands(0).Columns(COL_Fecha).SortComparer = New SortParaFechaTag

    If Not bHayErrores Then
      frmEspera = AyudaPantalla.CrearMensajeEspera(Me, TomarTexto(42000))
      
      ' The range is widened to whole days. With the same day in both pickers, every entry from
      ' the start to the end of that day is included.
      workerBase = New ThreadLlevarLogs(frmEspera, SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, ObtenerPrimerDelDia(dtFechaInicio), ObtenerUltimoDelDia(dtFechaUltimo), iIDArea, lsChangeLogAccionTipo, lsUsuario, _grdLogs, iActivoItemID)
      LogThread = New Thread(AddressOf workerBase.IniciarThread)
      LogThread.Start()

      ' ShowDialog blocks here but keeps processing messages. This lets the worker's
      ' _grdLogs.Invoke run on this thread, and the worker's MataMe call closes the dialog.
      frmEspera.ShowDialog(Me)

      ' The row found by the worker is used only when the task reports success. Otherwise the
      ' first row is used.
      If workerBase.BaseThreadExitoso Then
        currentActiveRowAfterUpdate = workerBase.CurrentActiveRowAfterUpdate
      End If

      LogThread = Nothing
      workerBase = Nothing

      ' Any exception thrown while disposing the wait form is swallowed, and the method goes on to
      ' finish the refresh.
      If Not frmEspera Is Nothing Then
        Try
          frmEspera.Dispose()
          frmEspera = Nothing
        Catch ex As Exception
        End Try
      End If

    End If

    _grdLogs.EndUpdate()

    ' Setting the indicator to None and back to its previous value makes the band sort the new
    ' rows again by the column the user chose.
    If _grdLogs.DisplayLayout.Bands(0).SortedColumns.Count > 0 Then
      Dim sortCol As UltraGridColumn = _grdLogs.DisplayLayout.Bands(0).SortedColumns(0)
      Dim inSortBefore As Infragistics.Win.UltraWinGrid.SortIndicator = _grdLogs.DisplayLayout.Bands(0).SortedColumns(0).SortIndicator

      sortCol.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.None
      sortCol.SortIndicator = inSortBefore
    End If

    ' Prefers the row matching the remembered id. If none matches, the first row becomes active,
    ' so the tools have a selection whenever rows exist.
    If Not currentActiveRowAfterUpdate Is Nothing Then
      _grdLogs.ActiveRow = currentActiveRowAfterUpdate
    ElseIf _grdLogs.Rows.Count > 0 Then
      _grdLogs.ActiveRow = _grdLogs.Rows(0)
    End If

    ' IsLoading is cleared before the tool update because that method returns early while loading.
    IsLoading = False

    ActualizarHabilitacionYTooltipsParaHerramientas()

    Me.Invalidate()
  End Sub

  ''' <summary>
  ''' Runs one fetch for ActualizarDataDelGridLogs. It holds the filter values and the lists that
  ''' method creates for each call. The caller reads the row to reactivate through
  ''' CurrentActiveRowAfterUpdate after the wait form closes.
  ''' </summary>
  Private Class ThreadLlevarLogs
    Inherits BaseThread

    Private _frmEspera As ElviLin.frmEspera = Nothing
    Private _iIDEmpresa As Integer = -1
    Private _dtFechaInicio As Date
    Private _dtFechaUltimo As Date
    Private _iIDArea As Integer = -1
    Private _lsChangeLogAccionTipo As List(Of Integer)
    Private _lsUsuario As List(Of Integer)
    Private _grdLogs As Infragistics.Win.UltraWinGrid.UltraGrid = Nothing
    Private _iActivoItemID As Integer = -1
    ''' <summary>
    ''' This field is written only inside LlevarLogsAlGrid on the grid's thread. The caller reads it
    ''' after ShowDialog returns.
    ''' </summary>
    Private _currentActiveRowAfterUpdate As Infragistics.Win.UltraWinGrid.UltraGridRow = Nothing

    Public Sub New(ByVal frmEspera As ElviLin.frmEspera, ByVal iIDEmpresa As Integer, ByVal dtFechaInicio As Date, ByVal dtFechaUltimo As Date, ByVal iIDArea As Integer, ByVal lsChangeLogAccionTipo As List(Of Integer), ByVal lsUsuario As List(Of Integer), ByVal grdLogs As Infragistics.Win.UltraWinGrid.UltraGrid, ByVal iActivoItemID As Integer)
      _frmEspera = frmEspera
      _iIDEmpresa = iIDEmpresa
      _dtFechaInicio = dtFechaInicio
      _dtFechaUltimo = dtFechaUltimo
      _iIDArea = iIDArea
      _lsChangeLogAccionTipo = lsChangeLogAccionTipo
      _lsUsuario = lsUsuario
      _grdLogs = grdLogs
      _iActivoItemID = iActivoItemID
    End Sub

    Public ReadOnly Property CurrentActiveRowAfterUpdate() As Infragistics.Win.UltraWinGrid.UltraGridRow
      Get
        Return _currentActiveRowAfterUpdate
      End Get
    End Property

    ''' <summary>
    ''' This field is filled on the worker thread and then read by LlevarLogsAlGrid during the
    ''' Invoke.
    ''' </summary>
    Private _changeLogs As CysaTo.CollectionClasses.ChangeLogCollection = Nothing

    ''' <summary>
    ''' Entrada del hilo: lee los logs de la empresa con los filtros, los agrega al grid (en el hilo
    ''' del grid), deja la fila del log activo y cierra la pantalla de espera.
    ''' </summary>
    Public Overrides Sub IniciarThread()
      ' The fetch runs on the worker thread inside MyBase.EjecutarTarea, whose outcome the caller
      ' reads as BaseThreadExitoso. The grid is touched only through Invoke because WinForms
      ' controls belong to the thread that created them.
      MyBase.EjecutarTarea(Sub()
        _changeLogs = SoporteChangeLog.ObtenerChangeLogs(_iIDEmpresa, _dtFechaInicio, _dtFechaUltimo, _iIDArea, _lsChangeLogAccionTipo, _lsUsuario)
        If _grdLogs.InvokeRequired Then
          ' Invoke is synchronous, so every row is added before this thread goes on to close the
          ' wait form.
          _grdLogs.Invoke(New MethodInvoker(AddressOf LlevarLogsAlGrid))
        Else
          LlevarLogsAlGrid()
        End If
      End Sub)

      ' La pantalla de espera vive en el hilo de la interfaz.
      _frmEspera.MataMe(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Una fila por log, con el log en el Tag de la fila y su fecha en el Tag de la celda Fecha
    ''' (SortParaFechaTag ordena por ella).
    ''' </summary>
    Private Sub LlevarLogsAlGrid()
      ' One data array is filled in place for each entry and passed to Rows.Add.
      Dim data(4) As Object
      Dim row As UltraGridRow = Nothing

      For Each changeLog As CysaTo.EntityClasses.ChangeLogEntity In _changeLogs
        data(0) = ObtenerFechaCortoYTiempo(changeLog.FechaCambioChangeLog)
        data(1) = TomarTexto(changeLog.GetSingleChangeLogArea().IdidiomaChangeLogArea)
        data(2) = changeLog.GetSingleUsuario().NombreUsuario
        data(3) = TomarTexto(changeLog.GetSingleChangeLogAccionTipo().IdidiomaChangeLogAccionTipo)
        data(4) = TomarTextoParaChangeLog(changeLog.DetalleChangeLog)
        CType(_grdLogs.DataSource, UltraDataSource).Rows.Add(data)

        ' The row just added is read back by index so the entity and the raw date can be attached
        ' as Tags.
        row = _grdLogs.Rows(_grdLogs.Rows.Count - 1)
        row.Tag = changeLog
        row.Cells(COL_Fecha).Tag = changeLog.FechaCambioChangeLog
        ' Entries are matched by IdchangeLog. If no entry matches, the field stays Nothing and the
        ' caller activates the first row.
        If changeLog.IdchangeLog = _iActivoItemID Then _currentActiveRowAfterUpdate = row
      Next
    End Sub

  End Class

#End Region

End Class
