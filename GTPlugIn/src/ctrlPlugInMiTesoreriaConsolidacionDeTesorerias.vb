' Builds a docked plug-in panel that consolidates treasury figures across several companies. Two
' checkable combos pick company groups and then companies. A main grid shows one row of receipts,
' payments, bank, cash and balance per checked company, and a one-row grid beneath sums those
' rows. Control flows from notifications registered with the base class, and from combo checks,
' into LlevarGrupoDeEmpresa, then LlevarEmpresas, then ActualizarDataDelGridEmpresas, which feeds
' the totals grid through ActualizarDataDelGridEmpresasTotal. EsInicializar and IsLoading are
' lowered during rebuilds so check, row and tool handlers skip programmatic changes, and the
' cached _bVigenciaActiva gates group selection, grid reloads on company checks and the report
' tool.
Imports RalvoNia
Imports GTAccesoCapaDatosSoporte
Imports DorraVik
Imports MimeNix
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports AlroVio
Imports ElviLin
Imports CysaTo
Imports CysaTo.CollectionClasses
Imports CysaTo.EntityClasses
Imports CysaTo.HelperClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports MitaVo


Public Class ctrlPlugInMiTesoreriaConsolidacionDeTesorerias
    Inherits ctrlPlugInBase

    ''' <summary>
    ''' Key under which the panel's only toolbar tool is registered, enabled and dispatched; all
    ''' three places use this one constant, so they always agree.
    ''' </summary>
    Private Const HER_ConsolidacionDeTesoreriasReporte As String = "btnConsolidacionDeTesoreriasReporte"

    'GRIDS
    ' ------------------------------------------------------------------------------------------
    'EMPRESAS
    ' ------------------------------------------------------------------------------------------
    Private _grdEmpresas As UltraGrid = Nothing
    ''' <summary>
    ''' Column chooser bound to the companies grid; its captions are set in LlevarTexto and it is
    ''' rebuilt in InicializarGridColumnasEmpresas. Each COLEM_ key names a data source column, the
    ''' matching grid column and the cell looked up by key throughout the file.
    ''' </summary>
    Private _selectorColumnaEmpresas As SelectorColumna = Nothing
    Private Const COLEM_Empresa As String = "colEMEmpresa"
    Private Const COLEM_TotalCobros As String = "colEMTotalCobros"
    Private Const COLEM_TotalPagos As String = "colEMTotalPagos"
    Private Const COLEM_TotalEmpresa As String = "colEMTotalEmpresa"
    Private Const COLEM_Banco As String = "colEMBanco"
    Private Const COLEM_Caja As String = "colEMCaja"
    Private Const COLEM_Remanente As String = "colEMRemanente"
    Private Const COLEM_NroPeriodos As String = "colEMNroPeriodos"
    ' ------------------------------------------------------------------------------------------
    'EMPRESAS TOTALES
    ' ------------------------------------------------------------------------------------------
    Private _grdEmpresasTotal As UltraGrid = Nothing
    ''' <summary>
    ''' Same role for the one-row totals grid; each COLET_ key names both the UltraDataSource column
    ''' and the grid column, and the order those columns are added in fixes the position of each
    ''' value in the params array passed to Rows.Add.
    ''' </summary>
    Private _selectorColumnaEmpresasTotal As SelectorColumna = Nothing
    Private Const COLET_Banco As String = "colTDTBanco"
    Private Const COLET_Caja As String = "colTDTCaja"
    Private Const COLET_CobrosDiarios As String = "colTDTCobrosDiarios"
    Private Const COLET_PagoDiarios As String = "colTDTPagoDiarios"
    Private Const COLET_TotalDiario As String = "colTDTTotalDiario"
    Private Const COLET_Remanente As String = "colTDTRemanente"

#Region "INIT - INICIALIZAR"

    Private _fondoDeControl As BackgroundSkinPlugIn = Nothing

    ''' <summary>
    ''' Records which kind of window _frmActualPantalla currently holds; it is set whenever a window
    ''' is shown and is read in _FormClosed.
    ''' </summary>
    Private Enum enActualPantallaAccion
        Nada = 0
        Reporte = 1
    End Enum

    ' ------------------------------------
    ' MANEJA LA CONECCION DE LOS OBJETOS DE LA PANTALLA CON OBJETOS QUE VAN EN ESTA CLASE
    ' ------------------------------------
    Public Sub New()

        ' ESTA LLAMADA ES EXIGIDA POR EL DISEÑADOR.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.Dock = DockStyle.Fill

        ' Order matters here: the background painter must exist before InicializarControles,
        ' because InicializarControlesPosiciones hands the combos to _fondoDeControl, and the
        ' grids must exist before InicializarEventosDeControles attaches handlers to _grdEmpresas.
        InicializarHerramientas()
        InicializarFondoDeControl()
        InicializarTitulos()
        InicializarCDS()

        InicializarGrids()
        InicializarControles()


        ' ------------------------------------------------------------
        ' INICIALIZAR LOS EVENTOS DE LOS CONTROLES
        ' ------------------------------------------------------------
        InicializarEventosDeControles()
        ' Raised only after every handler is attached; _cboGrupoDeEmpresaOnItemCheck and
        ' _gridBeforeRowActivate return at once while this flag is False.
        EsInicializar = True

    End Sub
    Private Sub InicializarHerramientas()
        ' Registers the tool key with the base class; enabling happens in
        ' ActualizarHabilitacionYTooltipsParaHerramientas and dispatch in HerramientaActivada.
        Me._lsToolbarElementKey.Add(HER_ConsolidacionDeTesoreriasReporte)
    End Sub

    ' ------------------------------------
    ' MANEJA EL FONDO DEL CONTROL  CUANDO ESTE SE EXPANDE Y CONTRAE
    ' ------------------------------------
    Private Sub InicializarFondoDeControl()
        Me._fondoDeControl = New DorraVik.BackgroundSkinPlugIn
        Me._fondoDeControl.BackgroundDefineBox(True, Me.Size, 0, 86, 0, -1)
        Me._fondoDeControl.BackgroundDefineBox(True, Me.Size, 103, -1, 142, -1)
        Me._fondoDeControl.BackgroundDefineBox(True, Me.Size, -1, 132, -1, 132)

        ' The painter is handed to the base class, which draws it; LlevarEstiloTexto later clears
        ' and redefines its boxes whenever font metrics change.
        MyBase.ControlBackgroundPaint = _fondoDeControl

    End Sub
    Private Sub InicializarTitulos()
        'Head
        MyBase.HeaderImageLarge = My.Resources.Resources.ConsolidacionDeTesorerias_48x48
        MyBase.HeaderImageSmall = My.Resources.Resources.ConsolidacionDeTesorerias_16x16
    End Sub


    Private Sub InicializarCDS()
        ' Several notification kinds share one handler. cdsLlevarGrids,
        ' cdsLlevarTextoCamposContenidoDeTablas and cdsLlevarTextoBoxes only reload the grid and
        ' texts. Group, company and period changes, like cdsLlevarCombosYGrids, rebuild both
        ' combos while keeping the current checks.
        MyBase.AgregarCDS(enCDS.cdsActIdioma, AddressOf Me._CDS_ActIdioma)
        MyBase.AgregarCDS(enCDS.cdsLlevarGrids, AddressOf Me._CDS_LlevarGrids)
        MyBase.AgregarCDS(enCDS.cdsLlevarTextoCamposContenidoDeTablas, AddressOf Me._CDS_LlevarGrids)
        MyBase.AgregarCDS(enCDS.cdsActUsuarioConectado, AddressOf Me._CDS_ActUsuarioConectado)
        MyBase.AgregarCDS(enCDS.cdsLlevarCombosYGrids, AddressOf Me._CDS_LlevarCombosYGrids)
        MyBase.AgregarCDS(enCDS.cdsActGrupoEmpresa, AddressOf Me._CDS_LlevarCombosYGrids)
        MyBase.AgregarCDS(enCDS.cdsActEmpresa, AddressOf Me._CDS_LlevarCombosYGrids)
        MyBase.AgregarCDS(enCDS.cdsActFechaPeriodo, AddressOf Me._CDS_LlevarCombosYGrids)
        MyBase.AgregarCDS(enCDS.cdsActPlugInPantallaAbierta, AddressOf Me._CDS_ActPlugInPantallaAbierta)
        MyBase.AgregarCDS(enCDS.cdsLlevarTextoBoxes, AddressOf Me._CDS_LlevarGrids)
        MyBase.AgregarCDS(enCDS.cdsModUsuarioActPresentacionVisual, AddressOf Me._CDS_ModUsuarioActPresentacionVisual)
        MyBase.AgregarCDS(enCDS.cdsActAL, AddressOf Me._CDS_ActAL)
        MyBase.AgregarCDS(enCDS.cdsActDiaNuevo, AddressOf Me._CDS_ActDiaNuevo)


    End Sub

    ' ------------------------------------
    ' INICIALIZAR LOS GRIDS
    ' ------------------------------------
    Private Sub InicializarGrids()
        ' ------------------------------------------------------------
        ' EMPRESAS
        ' ------------------------------------------------------------
        Me._grdEmpresas = GridSkinPlugIn.GridSkinNormal(Me.Controls, Me.Size, "grdEmpresas", 2, 156, 142)
        ' An unassigned Color is Color.Empty, so the active-row override sets no explicit fore
        ' color; the active row's cell colors are instead set by hand in _gridBeforeRowActivate.
        Dim c As System.Drawing.Color
        Me._grdEmpresas.DisplayLayout.Bands(0).Override.ActiveRowAppearance.ForeColor = c
        ' This selector is cleared and replaced inside InicializarGridColumnasEmpresas, which
        ' builds a new one for the same grid.
        Me._selectorColumnaEmpresas = New SelectorColumna(Me._grdEmpresas)
        Me.InicializarGridColumnasEmpresas()
        ' Only the companies grid is registered with AgregarGridWatch; the totals grid is not.
        Me.AgregarGridWatch(Me._grdEmpresas)

        ' ------------------------------------------------------------
        ' EMPRESAS TOTAL
        ' ------------------------------------------------------------
        Me._grdEmpresasTotal = GridSkinPlugIn.GridSkinPresentacionAbajo(Me.Controls, Me.Size, "grdEmpresasTotal", 3, 53)
        ' The totals grid gets its columns here but no rows; its single row first appears when
        ' ActualizarDataDelGridEmpresasTotal runs.
        Me._selectorColumnaEmpresasTotal = New SelectorColumna(Me._grdEmpresasTotal)
        Me.InicializarGridColumsEmpresasTotal()

    End Sub
    ' ------------------------------------
    ' INICIALIZAR CONTROLES
    ' ------------------------------------
    Private Sub InicializarControles()
        Me.InicializarControlesPosiciones()
        Me.InicializarGrupoDeEmpresa()
        Me.InicializarEmpresas()
    End Sub
    ' ------------------------------------
    ' INICIALIZAR EVENTOS DEL CONTROL
    ' ------------------------------------
    Private Sub InicializarEventosDeControles()
        ' Row activation handlers are attached to the companies grid only, so rows of the totals
        ' grid are never recolored on activation.
        AddHandler Me.Resize, AddressOf Me._resize
        AddHandler Me.cboGrupoDeEmpresa.OnItemCheck, AddressOf Me._cboGrupoDeEmpresaOnItemCheck
        AddHandler Me.cboEmpresas.OnItemCheck, AddressOf Me._cboEmpresasOnItemCheck

        ' -------------
        ' Eventos para cuando el HideSelection de los Grids esta en True
        AddHandler Me._grdEmpresas.AfterRowActivate, AddressOf Me._gridAfterRowActivate
        AddHandler Me._grdEmpresas.BeforeRowActivate, AddressOf Me._gridBeforeRowActivate
        ' -------------
    End Sub


    Private Sub InicializarControlesPosiciones()
        Me.cboGrupoDeEmpresa.Left = 53
        Me.cboGrupoDeEmpresa.Top = 62
        ' Both combos share the width left after two left margins of 53 and a 17-pixel allowance,
        ' halved. For a panel 800 wide that is (800 - 123) / 2 = 338.5, which Convert.ToInt32
        ' rounds to the even value 338.
        Me.cboGrupoDeEmpresa.Width = Convert.ToInt32((Me.Width - (Me.cboGrupoDeEmpresa.Left * 2 + 17)) / 2)

        ' The companies combo starts 16 pixels after the group combo ends; with the 800-wide
        ' example it sits at 53 + 338 + 16 = 407 with the same width of 338. _resize repeats this
        ' arithmetic.
        Me.cboEmpresas.Left = Me.cboGrupoDeEmpresa.Left + Me.cboGrupoDeEmpresa.Width + 16
        Me.cboEmpresas.Top = Me.cboGrupoDeEmpresa.Top
        Me.cboEmpresas.Width = Me.cboGrupoDeEmpresa.Width

        ' Registers each combo's title with the background painter using an empty text;
        ' LlevarTexto fills the titles in by control name once language texts are available.
        Me._fondoDeControl.LlevarTextoTitulo(Me.cboGrupoDeEmpresa, String.Empty, False)
        Me._fondoDeControl.LlevarTextoTitulo(Me.cboEmpresas, String.Empty, False)

    End Sub
    ' ------------------------------------
    ' INICIALIZAR GRUPO CONTABLE
    ' ------------------------------------
    Private Sub InicializarGrupoDeEmpresa()
        Me.cboGrupoDeEmpresa.NroItemsMostrar = 8
        ' Both combos start empty with no "all" item; LlevarGrupoDeEmpresa and LlevarEmpresas turn
        ' that item on only once they add at least one entry.
        Me.cboGrupoDeEmpresa.ItemTodosMostrar = False
        Me.cboGrupoDeEmpresa.BeginUpdate()
        Me.cboGrupoDeEmpresa.Clear()
        Me.cboGrupoDeEmpresa.EndUpdate()
    End Sub
    ' ------------------------------------
    ' INICIALIZAR EMPRESAS
    ' ------------------------------------
    Private Sub InicializarEmpresas()
        Me.cboEmpresas.NroItemsMostrar = 8
        Me.cboEmpresas.ItemTodosMostrar = False
        Me.cboEmpresas.BeginUpdate()
        Me.cboEmpresas.Clear()
        Me.cboEmpresas.EndUpdate()
    End Sub

#End Region

#Region "USUARIO"

    ' ------------------------------------
    ' LLEVAR EMPRESAS
    ' ------------------------------------
    Private Sub LlevarEmpresas(ByVal bMantenerListaSeleccionada As Boolean)
        ' Rebuilds the company combo from the groups currently checked in cboGrupoDeEmpresa. With
        ' bMantenerListaSeleccionada True, a company stays checked if its id was checked before
        ' the rebuild; with False, every company starts unchecked.
        Dim oEmpresaColeccion As EmpresaCollection = Nothing
        Dim oEmpresa As EmpresaEntity = Nothing
        Dim oGupoEmpresa As GrupoEmpresaEntity = Nothing
        Dim bEstaChequeado As Boolean = False
        oEmpresaColeccion = Nothing
        oGupoEmpresa = Nothing
        oEmpresa = Nothing
        bEstaChequeado = False
        ' Lowered during the rebuild so that check events raised by Clear and AgregarItem are
        ' ignored by the handlers that test EsInicializar.
        Me.EsInicializar = False

        Dim nSimpleItemCheckList As SimpleItemCheckList = Nothing
        Dim nLsSimpleItemCheckList As List(Of SimpleItemCheckList) = Nothing
        If bMantenerListaSeleccionada Then
            nLsSimpleItemCheckList = Me.cboEmpresas.CheckedItems
        Else
            nLsSimpleItemCheckList = New List(Of SimpleItemCheckList)
        End If

        ' MONTAR LA LISTA DE EMPRESAS
        Dim nsltEmpresas As New SortedList(Of String, EmpresaEntity)

        ' Companies are gathered in a SortedList keyed by name, so the combo lists them
        ' alphabetically and a company reached through two checked groups appears once. Two
        ' different companies sharing a name collapse into the first one found.
        For Each nSimpleItemCheckList In Me.cboGrupoDeEmpresa.CheckedItems
            ' ItemID -99 marks the pseudo group built in LlevarGrupoDeEmpresa for companies
            ' without a group; its tag is an EmpresaCollection. Every real group item instead
            ' carries a GrupoEmpresaEntity whose companies are loaded through the link relation.
            If nSimpleItemCheckList.ItemID = -99 Then
                oEmpresaColeccion = nSimpleItemCheckList.ItemTag
                For Each oEmpresa In oEmpresaColeccion
                    If nsltEmpresas.ContainsKey(oEmpresa.NombreEmpresa) = False Then
                        nsltEmpresas.Add(oEmpresa.NombreEmpresa, oEmpresa)
                    End If
                Next
            Else
                oGupoEmpresa = nSimpleItemCheckList.ItemTag
                For Each oEmpresa In oGupoEmpresa.GetMultiEmpresaCollectionViaGrupoEmpresaEmpresa(False)
                    If nsltEmpresas.ContainsKey(oEmpresa.NombreEmpresa) = False Then
                        nsltEmpresas.Add(oEmpresa.NombreEmpresa, oEmpresa)
                    End If
                Next
            End If
        Next

        ' INICIALIZAR LA LISTA DE COMPONENTES
        Me.cboEmpresas.BeginUpdate()
        Me.cboEmpresas.Clear()
        ' The "all" entry is offered only when at least one company was collected; with no checked
        ' groups the combo is empty and has no "all" entry.
        Me.cboEmpresas.ItemTodosMostrar = nsltEmpresas.Count > 0

        ' LLEVAR LA LISTA DE EMPRESAS 
        For Each oEmpresa In nsltEmpresas.Values
            bEstaChequeado = False
            ' Earlier checks are matched by id, comparing each old item's ItemID with the
            ' company's Idempresa, not by name.
            For Each nSimpleItemCheckList In nLsSimpleItemCheckList
                If nSimpleItemCheckList.ItemID = oEmpresa.Idempresa Then
                    bEstaChequeado = True

                    Exit For
                End If
            Next
            ' Each company item carries its entity as the tag; ActualizarDataDelGridEmpresas reads
            ' it back from CheckedItems.
            Me.cboEmpresas.AgregarItem(New SimpleItemCheckList(-1, oEmpresa.NombreEmpresa, oEmpresa.Idempresa, bEstaChequeado, oEmpresa))
        Next
        ' FINALIZAR LA LISTA DE EMPRESAS CHEQUEADAS
        Me.cboEmpresas.EndUpdate()
        ' Restored before the reload below so that row activation handling works again while the
        ' grid is refilled.
        Me.EsInicializar = True

        'PRIMERO ASEGURARME SI HAY EL MISMO NUMERO DE EMPRESAS O NO
        'SI HAY SIGNIFICA QUE HAY QUE LLAMAR EL METODO QUE ACTUALIZA LA DATA DEL GRID
        If nLsSimpleItemCheckList.Count <> Me.cboEmpresas.CheckedItems.Count Then
            Call Me.ActualizarDataDelGridEmpresas(True)
        End If

    End Sub
    ' ------------------------------------
    ' LLEVAR GRUPO CONTABLE
    ' ------------------------------------
    Private Sub LlevarGrupoDeEmpresa(ByVal bMantenerListaSeleccionada As Boolean)
        ' ------------------------------------------------------------
        ' INSERTAR A LA LISTA LAS EMPRESAS QUE VIENEN DIRECTAMENTE 
        ' ------------------------------------------------------------
        Dim oEmpresasColeccion As EmpresaCollection = Nothing
        ' Rebuilds the group combo for the connected user: first an optional item for companies
        ' outside any group, then each group that has companies for that user. With
        ' bMantenerListaSeleccionada True, checks are restored by id.
        Dim oGrupoEmpresaColeccion As GrupoEmpresaCollection = Nothing
        Dim oGrupoEmpresa As GrupoEmpresaEntity = Nothing
        Dim bEstaChequeado As Boolean = False
        oGrupoEmpresaColeccion = Nothing
        oEmpresasColeccion = Nothing
        oGrupoEmpresa = Nothing
        bEstaChequeado = False
        Me.EsInicializar = False
        ' ------------------------------------------------------------

        oEmpresasColeccion = SoporteEmpresas.ObtenerEmpresasSinGrupo( _
            SistemaPreferencias.UsuarioConectado.Usuario.Idusuario)
        ' Both lists come from SoporteEmpresas filtered by the connected user's id.
        oGrupoEmpresaColeccion = SoporteEmpresas.ObtenerGruposEmpresasTieneEmpresasParaUsuario( _
            SistemaPreferencias.UsuarioConectado.Usuario.Idusuario)

        Dim nLsSimpleItemCheckList As List(Of SimpleItemCheckList) = Nothing
        Dim nSimpleItemCheckList As SimpleItemCheckList = Nothing
        If bMantenerListaSeleccionada Then
            nLsSimpleItemCheckList = Me.cboGrupoDeEmpresa.CheckedItems
        Else
            nLsSimpleItemCheckList = New List(Of SimpleItemCheckList)
        End If

        Me.cboGrupoDeEmpresa.BeginUpdate()
        ' Clear runs while EsInicializar is False, so the unchecking it causes never reaches
        ' _cboGrupoDeEmpresaOnItemCheck.
        Me.cboGrupoDeEmpresa.Clear()

        ' The pseudo item is added only when the user has at least one ungrouped company, and then
        ' always first; LlevarTexto relies on that when it relabels item 0.
        If oEmpresasColeccion.Count > 0 Then
            bEstaChequeado = False
            For Each nSimpleItemCheckList In nLsSimpleItemCheckList
                If nSimpleItemCheckList.ItemID = -99 Then
                    bEstaChequeado = True
                    Exit For
                End If
            Next
            ' The pseudo item stores text id 28600 beside its translated label, uses ItemID -99
            ' and carries the whole ungrouped EmpresaCollection as its tag.
            Me.cboGrupoDeEmpresa.AgregarItem(New SimpleItemCheckList(28600, SoporteDeIdiomas.TomarTexto(28600), -99, bEstaChequeado, oEmpresasColeccion))
        End If

        ' ------------------------------------------------------------
        ' QUE SE LLEVE EL GRUPO
        ' ------------------------------------------------------------
        For Each oGrupoEmpresa In oGrupoEmpresaColeccion

            bEstaChequeado = False
            For Each nSimpleItemCheckList In nLsSimpleItemCheckList
                If nSimpleItemCheckList.ItemID = oGrupoEmpresa.IdgrupoEmpresa Then
                    bEstaChequeado = True
                    Exit For
                End If
            Next
            Me.cboGrupoDeEmpresa.AgregarItem(New SimpleItemCheckList(-1, oGrupoEmpresa.NombreGrupoEmpresa, oGrupoEmpresa.IdgrupoEmpresa, bEstaChequeado, oGrupoEmpresa))

        Next
        ' Decided after all items are in, from the item count, so the "all" entry appears only
        ' when the list is not empty.
        Me.cboGrupoDeEmpresa.ItemTodosMostrar = Me.cboGrupoDeEmpresa.ItemCount(False) > 0
        Me.cboGrupoDeEmpresa.EndUpdate()
        ' ------------------------------------------------------------
        Me.EsInicializar = True
        ' ------------------------------------------------------------
    End Sub

#End Region

#Region "LLEVAR TEXTO"

    ' ------------------------------------
    ' LLEVAR TEXTO
    ' ------------------------------------
    Private Sub LlevarTexto()
        ' Applies language texts to the header, combo titles, combo placeholders, column captions,
        ' header tooltips and column chooser labels. It reads the first combo item and the first
        ' totals row, so it expects both to be filled already.
        Dim uGridRow As UltraGridRow = Nothing
        Dim strKeyActiveCell As String = String.Empty
        Dim dtFechaPeriodo As Date = Nothing

        ' TEXTO DE LA PANTALLA
        Me.HeaderName = SoporteDeIdiomas.TomarTexto(4201)

        ' CAMPOS
        Me._fondoDeControl.LlevarTexto(Me.cboGrupoDeEmpresa.Name, SoporteDeIdiomas.TomarTexto(12031))
        Me._fondoDeControl.LlevarTexto(Me.cboEmpresas.Name, SoporteDeIdiomas.TomarTexto(10018))

        ' Item 0 is relabelled only when it is the ungrouped pseudo item, ItemID -99, so its
        ' caption follows the current language; real group items keep their stored names.
        If Me.cboGrupoDeEmpresa.ItemCount(False) > 0 Then
            If Me.cboGrupoDeEmpresa.ListItems.Item(0).ItemID = -99 Then
                Me.cboGrupoDeEmpresa.ListItems.Item(0).LlevarIdiomaIDyNombre(28600, SoporteDeIdiomas.TomarTexto(28600))
            End If
        End If
        Me.cboGrupoDeEmpresa.NingunItemSeleccionadoText = "(" & SoporteDeIdiomas.TomarTexto(17002) & ")"
        Me.cboGrupoDeEmpresa.ItemTodosTexto = "[" & SoporteDeIdiomas.TomarTexto(17000) & "]"
        Me.cboEmpresas.NingunItemSeleccionadoText = "(" & SoporteDeIdiomas.TomarTexto(17002) & ")"
        Me.cboEmpresas.ItemTodosTexto = "[" & SoporteDeIdiomas.TomarTexto(17000) & "]"

        ' ------------------------------------------------------------
        ' GRID EMPRESAS
        ' ------------------------------------------------------------
        ' HEADER

        Me._grdEmpresas.DisplayLayout.Bands(0).Columns(COLEM_Empresa).Header.Caption = SoporteDeIdiomas.TomarTexto(12007)
        Me._grdEmpresas.DisplayLayout.Bands(0).Columns(COLEM_Empresa).Header.ToolTipText = SoporteDeIdiomas.TomarTexto(15007)

        Me._grdEmpresas.DisplayLayout.Bands(0).Columns(COLEM_Banco).Header.Caption = SoporteDeIdiomas.TomarTexto(10014)
        Me._grdEmpresas.DisplayLayout.Bands(0).Columns(COLEM_Banco).Header.ToolTipText = SoporteDeIdiomas.TomarTexto(29404)

        Me._grdEmpresas.DisplayLayout.Bands(0).Columns(COLEM_Caja).Header.Caption = SoporteDeIdiomas.TomarTexto(10015)
        Me._grdEmpresas.DisplayLayout.Bands(0).Columns(COLEM_Caja).Header.ToolTipText = SoporteDeIdiomas.TomarTexto(29405)

        Me._grdEmpresas.DisplayLayout.Bands(0).Columns(COLEM_TotalCobros).Header.Caption = SoporteDeIdiomas.TomarTexto(12002)
        Me._grdEmpresas.DisplayLayout.Bands(0).Columns(COLEM_TotalCobros).Header.ToolTipText = SoporteDeIdiomas.TomarTexto(29401)

        Me._grdEmpresas.DisplayLayout.Bands(0).Columns(COLEM_TotalPagos).Header.Caption = SoporteDeIdiomas.TomarTexto(12001)
        Me._grdEmpresas.DisplayLayout.Bands(0).Columns(COLEM_TotalPagos).Header.ToolTipText = SoporteDeIdiomas.TomarTexto(29402)

        Me._grdEmpresas.DisplayLayout.Bands(0).Columns(COLEM_Remanente).Header.Caption = SoporteDeIdiomas.TomarTexto(12030)
        Me._grdEmpresas.DisplayLayout.Bands(0).Columns(COLEM_Remanente).Header.ToolTipText = SoporteDeIdiomas.TomarTexto(29406)

        Me._grdEmpresas.DisplayLayout.Bands(0).Columns(COLEM_NroPeriodos).Header.Caption = SoporteDeIdiomas.TomarTexto(28400)
        Me._grdEmpresas.DisplayLayout.Bands(0).Columns(COLEM_NroPeriodos).Header.ToolTipText = SoporteDeIdiomas.TomarTexto(29400)

        Me._grdEmpresas.DisplayLayout.Bands(0).Columns(COLEM_TotalEmpresa).Header.Caption = SoporteDeIdiomas.TomarTexto(12029)
        Me._grdEmpresas.DisplayLayout.Bands(0).Columns(COLEM_TotalEmpresa).Header.ToolTipText = SoporteDeIdiomas.TomarTexto(29403)

        ' The column chooser keeps its own caption per column key, so each header caption set
        ' above is repeated here with the same text id.
        Me._selectorColumnaEmpresas.LlevatTexto(COLEM_Empresa, SoporteDeIdiomas.TomarTexto(12007))
        Me._selectorColumnaEmpresas.LlevatTexto(COLEM_Banco, SoporteDeIdiomas.TomarTexto(10014))
        Me._selectorColumnaEmpresas.LlevatTexto(COLEM_Caja, SoporteDeIdiomas.TomarTexto(10015))
        Me._selectorColumnaEmpresas.LlevatTexto(COLEM_TotalCobros, SoporteDeIdiomas.TomarTexto(12002))
        Me._selectorColumnaEmpresas.LlevatTexto(COLEM_TotalPagos, SoporteDeIdiomas.TomarTexto(12001))
        Me._selectorColumnaEmpresas.LlevatTexto(COLEM_Remanente, SoporteDeIdiomas.TomarTexto(12030))
        Me._selectorColumnaEmpresas.LlevatTexto(COLEM_NroPeriodos, SoporteDeIdiomas.TomarTexto(28400))
        Me._selectorColumnaEmpresas.LlevatTexto(COLEM_TotalEmpresa, SoporteDeIdiomas.TomarTexto(12029))

        ' ------------------------------------------------------------
        ' GRID EMPRESAS TOTAL
        ' ------------------------------------------------------------

        ' HEADERS

        Me._grdEmpresasTotal.DisplayLayout.Bands(0).Columns(COLET_Banco).Header.Caption = SoporteDeIdiomas.TomarTexto(10014)
        Me._grdEmpresasTotal.DisplayLayout.Bands(0).Columns(COLET_Banco).Header.ToolTipText = SoporteDeIdiomas.TomarTexto(29410)
        Me._grdEmpresasTotal.DisplayLayout.Bands(0).Columns(COLET_Caja).Header.Caption = SoporteDeIdiomas.TomarTexto(10015)
        Me._grdEmpresasTotal.DisplayLayout.Bands(0).Columns(COLET_Caja).Header.ToolTipText = SoporteDeIdiomas.TomarTexto(29411)
        Me._grdEmpresasTotal.DisplayLayout.Bands(0).Columns(COLET_CobrosDiarios).Header.Caption = SoporteDeIdiomas.TomarTexto(12002)
        Me._grdEmpresasTotal.DisplayLayout.Bands(0).Columns(COLET_CobrosDiarios).Header.ToolTipText = SoporteDeIdiomas.TomarTexto(29407)
        Me._grdEmpresasTotal.DisplayLayout.Bands(0).Columns(COLET_PagoDiarios).Header.Caption = SoporteDeIdiomas.TomarTexto(12001)
        Me._grdEmpresasTotal.DisplayLayout.Bands(0).Columns(COLET_PagoDiarios).Header.ToolTipText = SoporteDeIdiomas.TomarTexto(29408)
        Me._grdEmpresasTotal.DisplayLayout.Bands(0).Columns(COLET_TotalDiario).Header.Caption = SoporteDeIdiomas.TomarTexto(12029)
        Me._grdEmpresasTotal.DisplayLayout.Bands(0).Columns(COLET_TotalDiario).Header.ToolTipText = SoporteDeIdiomas.TomarTexto(29409)
        Me._grdEmpresasTotal.DisplayLayout.Bands(0).Columns(COLET_Remanente).Header.Caption = SoporteDeIdiomas.TomarTexto(12030)
        Me._grdEmpresasTotal.DisplayLayout.Bands(0).Columns(COLET_Remanente).Header.ToolTipText = SoporteDeIdiomas.TomarTexto(29412)


        Me._selectorColumnaEmpresasTotal.LlevatTexto(COLET_Banco, SoporteDeIdiomas.TomarTexto(10014))
        Me._selectorColumnaEmpresasTotal.LlevatTexto(COLET_Caja, SoporteDeIdiomas.TomarTexto(10015))
        Me._selectorColumnaEmpresasTotal.LlevatTexto(COLET_CobrosDiarios, SoporteDeIdiomas.TomarTexto(12002))
        Me._selectorColumnaEmpresasTotal.LlevatTexto(COLET_PagoDiarios, SoporteDeIdiomas.TomarTexto(12001))
        Me._selectorColumnaEmpresasTotal.LlevatTexto(COLET_TotalDiario, SoporteDeIdiomas.TomarTexto(12029))
        Me._selectorColumnaEmpresasTotal.LlevatTexto(COLET_Remanente, SoporteDeIdiomas.TomarTexto(12030))

        ' Requires the totals grid to hold a row, which ActualizarDataDelGridEmpresasTotal adds.
        ' The cell tooltips are blanked so that only the header tooltips set above show.
        uGridRow = Me._grdEmpresasTotal.Rows(0)
        uGridRow.Cells(COLET_CobrosDiarios).ToolTipText = String.Empty
        uGridRow.Cells(COLET_PagoDiarios).ToolTipText = String.Empty
        uGridRow.Cells(COLET_TotalDiario).ToolTipText = String.Empty
        uGridRow.Cells(COLET_Banco).ToolTipText = String.Empty
        uGridRow.Cells(COLET_Caja).ToolTipText = String.Empty
        uGridRow.Cells(COLET_Remanente).ToolTipText = String.Empty

    End Sub

    ''' <summary>
    ''' Lays the panel out vertically from the user's font metrics in SchemaFuente: the combos move
    ''' below their title text, the background boxes are redefined and both grids are placed from
    ''' two derived values. It runs on user connection and on visual preference changes.
    ''' </summary>
    Private Sub LlevarEstiloTexto()
        ' ESTA VARIABLE SE UTILIZA PARA INGRESAR EL TAMAÑO  QUE LE CORRESPONDE AL COMPONTE ANTERIOR
        Dim nAnchoAnteriorMasSeparador As Integer = -1
        Dim uAlturaInicialGrid As Integer
        uAlturaInicialGrid = -1

        ' ------------------------------------------------------------
        ' ESTILO DE TEXTOS PARA LOS GRIDS
        ' ------------------------------------------------------------
        GridSkinBase.LlevarGridAltura(Me._grdEmpresas)
        GridSkinBase.LlevarGridAltura(Me._grdEmpresasTotal)

        ' ESTILO DE TEXTOS PARA LOS COMBOS
        Me.cboEmpresas.Font = SchemaFuente.FuenteCamposContenido
        Me.cboGrupoDeEmpresa.Font = SchemaFuente.FuenteCamposContenido
        Me.cboEmpresas.HeightFixed = SchemaFuente.CampoTamano
        Me.cboGrupoDeEmpresa.HeightFixed = SchemaFuente.CampoTamano
        Me.cboEmpresas.ItemHeight = SchemaFuente.CampoTamanoItem
        Me.cboGrupoDeEmpresa.ItemHeight = SchemaFuente.CampoTamanoItem
        Me.cboEmpresas.Top = 52 + SchemaFuente.CamposTitulosFuenteTamano
        Me.cboGrupoDeEmpresa.Top = 52 + SchemaFuente.CamposTitulosFuenteTamano

        ' ------------------------------------------------------------
        ' GRID DE SELECCIONADOS
        ' ------------------------------------------------------------
        Me._fondoDeControl.BackgroundClear()
        ' Bottom of the combo band: 54 plus the title font size plus the combo height; the
        ' CampoIncrementoVerticalConCabecera term is multiplied by 0 and adds nothing. With a
        ' title size of 9 and a combo height of 20, this gives 83.
        nAnchoAnteriorMasSeparador = 54 + SchemaFuente.CamposTitulosFuenteTamano + (SchemaFuente.CampoIncrementoVerticalConCabecera * 0) + SchemaFuente.CampoTamano
        ' Space reserved at the bottom for the totals grid: header height plus row height plus 54.
        ' With 20 and 18, this gives 92.
        uAlturaInicialGrid = SchemaFuente.GridAlturaCabecera + SchemaFuente.GridAlturaCampo + 54
        Me._fondoDeControl.BackgroundDefineBox(True, Me.Size, 0, nAnchoAnteriorMasSeparador, 0, -1)
        Me._fondoDeControl.BackgroundDefineBox(True, Me.Size, 17 + (nAnchoAnteriorMasSeparador), -1, 17 + uAlturaInicialGrid, -1)

        Me._fondoDeControl.BackgroundDefineBox(True, Me.Size, -1, uAlturaInicialGrid, -1, uAlturaInicialGrid)

        ' Continuing the example, the companies grid starts at 70 + 83 = 153. On a panel 600 high
        ' it gets 600 - (69 + 92 + 153) = 286, ending at 439.
        Me._grdEmpresas.Top = 70 + nAnchoAnteriorMasSeparador
        Me._grdEmpresas.Height = Me.Height - (69 + uAlturaInicialGrid + Me._grdEmpresas.Top)

        ' The totals grid starts 3 pixels inside the reserved band, at 600 - (92 - 3) = 511 in the
        ' example, and is exactly one header plus one row tall: 38.
        Me._grdEmpresasTotal.Top = Me.Height - (uAlturaInicialGrid - 3)
        Me._grdEmpresasTotal.Height = SchemaFuente.GridAlturaCabecera + SchemaFuente.GridAlturaCampo

        ' Repaints so the redefined background boxes show at once.
        Me.Invalidate()
    End Sub

#End Region

#Region "CDS"


    ''' <summary>
    ''' A language change retranslates the texts and also the tool tooltip, which is built from
    ''' language texts.
    ''' </summary>
    Private Sub _CDS_ActIdioma(ByVal data As Object)
        Me.LlevarTexto()
        Me.ActualizarHabilitacionYTooltipsParaHerramientas()
    End Sub
    ''' <summary>
    ''' Cached result of EsVigenciaValida. It is set on user connection and on cdsActAL, and dropped
    ''' to False on a new day when the check no longer passes. While False, group checks are undone,
    ''' company checks do not reload the grid and the report tool shows a warning instead.
    ''' </summary>
    Private _bVigenciaActiva As Boolean = False

    Private Sub _CDS_ActAL(ByVal data As Object)
        _bVigenciaActiva = Me.EsVigenciaValida
    End Sub
    Private Sub _CDS_ActDiaNuevo(ByVal data As Object)
        ' Acts only on the change from valid to invalid; both combos are then rebuilt without
        ' keeping checks, so nothing stays selected.
        If Me._bVigenciaActiva And Me.EsVigenciaValida = False Then
            _bVigenciaActiva = False
            LlevarEmpresas(False)
            LlevarGrupoDeEmpresa(False)
        End If
    End Sub


    Private Sub _CDS_ActUsuarioConectado(ByVal data As Object)
        ' A new user session starts from scratch: validity is rechecked, groups load before
        ' companies because LlevarEmpresas reads the checked groups, and checks are dropped. The
        ' grid is then reloaded explicitly, because LlevarEmpresas(False) never reloads it.
        Me._bVigenciaActiva = Me.EsVigenciaValida
        Me.LlevarGrupoDeEmpresa(False)
        Me.LlevarEmpresas(False)
        ' ------------------------------------
        Me.ActualizarDataDelGridEmpresas(False)

        Me.LlevarTexto()
        Me.LlevarEstiloTexto()

        Me.ActualizarHabilitacionYTooltipsParaHerramientas()
    End Sub

    Private Sub _CDS_LlevarCombosYGrids(ByVal data As Object)
        ' Groups are rebuilt first so LlevarEmpresas sees the current checked groups. Both
        ' rebuilds keep existing checks, and the reload below always fetches the figures again,
        ' even when the checked set is unchanged.
        Me.LlevarGrupoDeEmpresa(True)
        Me.LlevarEmpresas(True)


        Me.ActualizarDataDelGridEmpresas(True)
        Me.LlevarTexto()
        Me.ActualizarHabilitacionYTooltipsParaHerramientas()
    End Sub

    Private Sub _CDS_LlevarGrids(ByVal data As Object)

        ' Reloads the figures while keeping the active company row, then reapplies texts, which
        ' also touches the rebuilt totals row.
        Me.ActualizarDataDelGridEmpresas(True)
        Me.LlevarTexto()

    End Sub


    Private Sub _CDS_ActPlugInPantallaAbierta(ByVal data As Object)
        ' The payload is a Boolean telling whether a plug-in window is open; the tool state is
        ' recomputed from it.
        MyBase.PlugInPantallaAbierta = CBool(data)
        Me.ActualizarHabilitacionYTooltipsParaHerramientas()
    End Sub
    Private Sub _CDS_ModUsuarioActPresentacionVisual(ByVal data As Object)
        Me.LlevarEstiloTexto()
    End Sub
#End Region

#Region "ACTULIZAR HABILITACIONES Y TOOLTIPS PARA HERRAMIENTAS"

    ''' <summary>
    ''' Works out the enabled state, the report permission and the tooltip texts for the single
    ''' tool, and passes them to the base class with F6 as the shortcut.
    ''' </summary>
    Protected Overrides Sub ActualizarHabilitacionYTooltipsParaHerramientas()
        Dim bHerHabilitado As Boolean = False
        Dim strHerToolTipText As String = String.Empty
        Dim strHerToolTipEstado As String = String.Empty

        Dim oUsuarioConectado As UsuarioConectado = Nothing
        ' Skipped while the panel is hidden or a grid is loading; ActualizarDataDelGridEmpresas
        ' calls this method again after lowering IsLoading.
        If Not (Me.EsVisible = True) Or Me.IsLoading = True Then
            Exit Sub
        End If
        oUsuarioConectado = SistemaPreferencias.UsuarioConectado
        ' Without the tmtChangeModule permission, the tool is disabled, reporting is off and both
        ' tooltip texts are empty.
        If oUsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.tmtChangeModule) Then
            bHerHabilitado = True
            ' ------------------------------------------------------------
            ' REPORTE
            ' ------------------------------------------------------------
            MyBase.PermiteReporte = Not Me.PlugInPantallaAbierta
            ' Reporting is allowed only while no plug-in window is open; in that case text 14000
            ' is added as the tooltip state.
            strHerToolTipText = SoporteDeIdiomas.TomarTexto(28200)
            strHerToolTipEstado = String.Empty
            If Me.PlugInPantallaAbierta = True Then
                strHerToolTipEstado = SoporteDeIdiomas.TomarTexto(14000)
            End If
        Else
            bHerHabilitado = False
            MyBase.PermiteReporte = False
            strHerToolTipText = String.Empty
            strHerToolTipEstado = String.Empty
        End If
        ' ------------------------------------------------------------
        MyBase.ActualizarHabilitacionYTooltipsParaHerramientas(HER_ConsolidacionDeTesoreriasReporte, bHerHabilitado, MyBase.PermiteReporte, strHerToolTipText, strHerToolTipEstado, Shortcut.F6)

    End Sub

#End Region

#Region "ACCIONES PARA LAS HERRAMIENTAS"
    ''' <summary>
    ''' Dispatches toolbar clicks by key; any key other than this panel's tool is ignored.
    ''' </summary>
    Protected Overrides Sub HerramientaActivada(ByVal strNombreDeHerramienta As String)
        Select Case strNombreDeHerramienta
            Case HER_ConsolidacionDeTesoreriasReporte
                Me.ManejarConsolidacionDeTesoreriasReporte()
        End Select
    End Sub
#End Region

#Region "MANEJAR DIGITACION"


    ''' <summary>
    ''' The one window this panel currently tracks, either a warning box or the report; _FormClosed
    ''' disposes it and clears the field.
    ''' </summary>
    Private _frmActualPantalla As Form = Nothing
    Private _actualPantallaAccion As enActualPantallaAccion = enActualPantallaAccion.Nada


    Private Sub ManejarConsolidacionDeTesoreriasReporte()
        ' When validity is not active, a warning built from texts 80200, 81615 and 81622 is shown
        ' instead of the report. In both branches the window is non-modal and owned by this panel.
        If Me._bVigenciaActiva = False Then
            '------------------------------------------------------------------------------------------------
            _frmActualPantalla = New frmMsgBox(SoporteDeIdiomas.TomarTexto(80200), SoporteDeIdiomas.TomarTexto(81615) & " " & SoporteDeIdiomas.TomarTexto(81622), frmMsgBox.enMsgBoxTipo.exclamation, frmMsgBox.enMsgBoxBotones.ok)
            _frmActualPantalla.Show(Me)
            Me._actualPantallaAccion = enActualPantallaAccion.Nada
            '------------------------------------------------------------------------------------------------
        Else
            '------------------------------------------------------------------------------------------------
            ' REPORTE
            '------------------------------------------------------------------------------------------------
            _frmActualPantalla = New frmReporteConsolidacionDeTesorerias(Me.cboGrupoDeEmpresa.CheckedItems, Me.cboEmpresas.CheckedItems)
            ' The report form is given the checked group items and checked company items of both
            ' combos as they stand at this moment.
            _frmActualPantalla.Show(Me)
            Me._actualPantallaAccion = enActualPantallaAccion.Reporte

        End If

        ' ------------------------------------------------------------------------------------------------
        AddHandler _frmActualPantalla.FormClosed, AddressOf _FormClosed
        ' The close handler is attached after either branch, so _FormClosed runs for both kinds of
        ' window. The broadcast announces that a plug-in window is open, and _FormClosed sends the
        ' matching False.
        Me._CDSEnviar(enCDS.cdsActPlugInPantallaAbierta, True, True)

    End Sub

    Private Sub _FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        ' Detaches the handler before disposing, so the closed form keeps no delegate pointing
        ' back at this panel. The form is then freed and the panel announces that no plug-in
        ' window is open.
        RemoveHandler _frmActualPantalla.FormClosed, AddressOf _FormClosed
        Select Case Me._actualPantallaAccion

        End Select
        _frmActualPantalla.Dispose()
        _frmActualPantalla = Nothing
        Me._CDSEnviar(enCDS.cdsActPlugInPantallaAbierta, False, True)

    End Sub

#End Region

#Region "MANEJO DE GRID"

    ' ------------------------------------
    ' MANEJA PARA CUANDO EL CONTROL SE ALTERA EL TAMAÑO
    ' ------------------------------------
    Private Sub _resize(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Recomputes the combo widths with the same formula as InicializarControlesPosiciones; the
        ' combo tops are left to LlevarEstiloTexto.
        Me.cboGrupoDeEmpresa.Width = Convert.ToInt32((Me.Width - (Me.cboGrupoDeEmpresa.Left * 2 + 17)) / 2)
        Me.cboEmpresas.Left = Me.cboGrupoDeEmpresa.Left + Me.cboGrupoDeEmpresa.Width + 16
        Me.cboEmpresas.Width = Me.cboGrupoDeEmpresa.Width

        ' The title areas are resized to follow the combos' new bounds.
        Me._fondoDeControl.LlevarTextoTituloTamano(Me.cboGrupoDeEmpresa)
        Me._fondoDeControl.LlevarTextoTituloTamano(Me.cboEmpresas)
    End Sub

    ' ------------------------------------
    '    MANEJA EL CAMBIO DE LA LINEA DEL GRID
    ' -----------------------------------
    Private _rowUltimoActivo As UltraGridRow = Nothing
    ''' <summary>
    ''' Gives the newly activated row white text and returns the previously active row to black.
    ''' Negative figures keep the user's negative color in both cases.
    ''' </summary>
    Private Sub _gridBeforeRowActivate(ByVal sender As System.Object, ByVal e As Infragistics.Win.UltraWinGrid.RowEventArgs)
        Dim uRowTemp As UltraGridRow = Nothing
        Dim oUsuarioConectado As UsuarioConectado = Nothing
        ' Ignored while the combos are being rebuilt, that is, while EsInicializar is False.
        If Me.EsInicializar = False Then
            Exit Sub
        End If
        oUsuarioConectado = SistemaPreferencias.UsuarioConectado
        Try
            ' _rowUltimoActivo remembers which row got white text, because the event supplies only
            ' the incoming row.
            If Not _rowUltimoActivo Is Nothing Then
                uRowTemp = _rowUltimoActivo

                uRowTemp.Cells(COLEM_Empresa).Appearance.ForeColor = System.Drawing.Color.Black
                ' The sign is read from the numeric Tag each cell received in
                ' ActualizarDataDelGridEmpresas, not from the formatted text. If a Tag cannot
                ' convert to Double, the exception is caught below, and the remaining cells are
                ' left with their colors.
                uRowTemp.Cells(COLEM_TotalCobros).Appearance.ForeColor = IIf(CType(uRowTemp.Cells(COLEM_TotalCobros).Tag, Double) >= 0, System.Drawing.Color.Black, oUsuarioConectado.ColorParaRemanentesNegativos)
                uRowTemp.Cells(COLEM_TotalPagos).Appearance.ForeColor = IIf(CType(uRowTemp.Cells(COLEM_TotalPagos).Tag, Double) >= 0, System.Drawing.Color.Black, oUsuarioConectado.ColorParaRemanentesNegativos)
                uRowTemp.Cells(COLEM_TotalEmpresa).Appearance.ForeColor = IIf(CType(uRowTemp.Cells(COLEM_TotalEmpresa).Tag, Double) >= 0, System.Drawing.Color.Black, oUsuarioConectado.ColorParaRemanentesNegativos)
                uRowTemp.Cells(COLEM_Banco).Appearance.ForeColor = IIf(CType(uRowTemp.Cells(COLEM_Banco).Tag, Double) >= 0, System.Drawing.Color.Black, oUsuarioConectado.ColorParaRemanentesNegativos)
                uRowTemp.Cells(COLEM_Caja).Appearance.ForeColor = IIf(CType(uRowTemp.Cells(COLEM_Caja).Tag, Double) >= 0, System.Drawing.Color.Black, oUsuarioConectado.ColorParaRemanentesNegativos)
                uRowTemp.Cells(COLEM_Remanente).Appearance.ForeColor = IIf(CType(uRowTemp.Cells(COLEM_Remanente).Tag, Double) >= 0, System.Drawing.Color.Black, oUsuarioConectado.ColorParaRemanentesNegativos)
                uRowTemp.Cells(COLEM_NroPeriodos).Appearance.ForeColor = System.Drawing.Color.Black
            End If
            If Not e.Row Is Nothing Then
                uRowTemp = e.Row

                uRowTemp.Cells(COLEM_Empresa).Appearance.ForeColor = System.Drawing.Color.White
                uRowTemp.Cells(COLEM_TotalCobros).Appearance.ForeColor = IIf(CType(uRowTemp.Cells(COLEM_TotalCobros).Tag, Double) >= 0, System.Drawing.Color.White, oUsuarioConectado.ColorParaRemanentesNegativos)
                uRowTemp.Cells(COLEM_TotalPagos).Appearance.ForeColor = IIf(CType(uRowTemp.Cells(COLEM_TotalPagos).Tag, Double) >= 0, System.Drawing.Color.White, oUsuarioConectado.ColorParaRemanentesNegativos)
                uRowTemp.Cells(COLEM_TotalEmpresa).Appearance.ForeColor = IIf(CType(uRowTemp.Cells(COLEM_TotalEmpresa).Tag, Double) >= 0, System.Drawing.Color.White, oUsuarioConectado.ColorParaRemanentesNegativos)
                uRowTemp.Cells(COLEM_Banco).Appearance.ForeColor = IIf(CType(uRowTemp.Cells(COLEM_Banco).Tag, Double) >= 0, System.Drawing.Color.White, oUsuarioConectado.ColorParaRemanentesNegativos)
                uRowTemp.Cells(COLEM_Caja).Appearance.ForeColor = IIf(CType(uRowTemp.Cells(COLEM_Caja).Tag, Double) >= 0, System.Drawing.Color.White, oUsuarioConectado.ColorParaRemanentesNegativos)
                uRowTemp.Cells(COLEM_Remanente).Appearance.ForeColor = IIf(CType(uRowTemp.Cells(COLEM_Remanente).Tag, Double) >= 0, System.Drawing.Color.White, oUsuarioConectado.ColorParaRemanentesNegativos)
                uRowTemp.Cells(COLEM_NroPeriodos).Appearance.ForeColor = System.Drawing.Color.White

                _rowUltimoActivo = uRowTemp


            Else
                ' An activation without a row forgets the last one, so the next activation
                ' recolors no old row.
                _rowUltimoActivo = Nothing
            End If

        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' The tool state is refreshed after a row change only when the panel is visible and not
    ''' loading, the same condition the refresh itself tests.
    ''' </summary>
    Private Sub _gridAfterRowActivate(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.EsVisible = True And Me.IsLoading = False Then
            Me.ActualizarHabilitacionYTooltipsParaHerramientas()
        End If
    End Sub

#End Region

#Region "MANEJA LOS CAMBIOS DE LA LISTA DEL COMBO"
    ' ------------------------------------
    ' MANEJA EL GRUPO DE EMPRESA PARA CUANDO CAMBIA EL CHECK
    ' -----------------------------------
    Private Sub _cboGrupoDeEmpresaOnItemCheck(ByVal sender As GTComboBoxCheck, ByVal item As SimpleItemCheckList)
        ' When validity is active, a group check rebuilds the company list from the new set of
        ' groups and keeps existing company checks; otherwise the check is undone.
        Dim nSimpleItemCheckList As SimpleItemCheckList = Nothing
        '-------------------------------------------------------------------------------------------------
        If Me.EsInicializar = False Then
            Exit Sub
        End If
        '-------------------------------------------------------------------------------------------------
        ' SI LA RESTRICCION DE TIEMPO
        '-------------------------------------------------------------------------------------------------
        If Me._bVigenciaActiva = False Then
            ' Outside the validity period, every checked group is unchecked and a warning from
            ' texts 80200, 81615 and 81623 is shown. The warning uses the same tracked window,
            ' close handling and broadcast as the report.
            For Each nSimpleItemCheckList In Me.cboGrupoDeEmpresa.CheckedItems
                '------------------------------------------------------------------------------------------------
                nSimpleItemCheckList.ItemChecked = False
                '------------------------------------------------------------------------------------------------
            Next
            '------------------------------------------------------------------------------------------------
            _frmActualPantalla = New frmMsgBox(SoporteDeIdiomas.TomarTexto(80200), SoporteDeIdiomas.TomarTexto(81615) & " " & SoporteDeIdiomas.TomarTexto(81623), frmMsgBox.enMsgBoxTipo.exclamation, frmMsgBox.enMsgBoxBotones.ok)
            _frmActualPantalla.Show(Me)
            Me._actualPantallaAccion = enActualPantallaAccion.Nada
            ' ------------------------------------------------------------------------------------------------
            AddHandler _frmActualPantalla.FormClosed, AddressOf _FormClosed
            Me._CDSEnviar(enCDS.cdsActPlugInPantallaAbierta, True, True)

        Else
            '------------------------------------------------------------------------------------------------
            ' EMPRESAS
            Me.LlevarEmpresas(True)
            '------------------------------------------------------------------------------------------------
        End If
    End Sub
    ' ------------------------------------
    ' MANEJA LA EMPRESA PARA CUANDO CAMBIA EL CHEQUE
    ' -----------------------------------
    Private Sub _cboEmpresasOnItemCheck(ByVal sender As GTComboBoxCheck, ByVal item As SimpleItemCheckList)
        ' Company checks reload the grid, keeping the active company row, only within the validity
        ' period. This handler does not test EsInicializar.
        If Me._bVigenciaActiva Then
            Me.ActualizarDataDelGridEmpresas(True)
        End If
    End Sub

#End Region

#Region "GRILLAS"

#Region "EMPRESAS"
    ' ------------------------------------
    ' INICIALIZAR GRID COLUMNAS EMPRESAS
    ' ------------------------------------
    Private Sub InicializarGridColumnasEmpresas()
        ' OBJETOS GLOBALES PARA EL GRIDS
        Dim uGridBand As Infragistics.Win.UltraWinGrid.UltraGridBand = Me._grdEmpresas.DisplayLayout.Bands(0)
        ' Binds a fresh UltraDataSource to the companies grid and defines its eight columns. The
        ' data source columns are added in the same order as the params array in
        ' ActualizarDataDelGridEmpresas, which fills rows by position.
        Dim uGridColumn As UltraGridColumn = Nothing
        Dim uDataSource As Infragistics.Win.UltraWinDataSource.UltraDataSource = Nothing

        ' INICIALIZA PROPIEDADES
        Me.IsLoading = True

        ' INICIALIZA OBJETOS
        Me._selectorColumnaEmpresas.Clear()
        ' IsLoading stays True until the end of this method, so
        ' ActualizarHabilitacionYTooltipsParaHerramientas returns early if it is reached
        ' meanwhile.
        Me._selectorColumnaEmpresas = New SelectorColumna(Me._grdEmpresas)
        uDataSource = New Infragistics.Win.UltraWinDataSource.UltraDataSource
        Me._grdEmpresas.DataSource = uDataSource

        ' INICIALIZA ELEMENTOS QUE INFLUYEN EN SU APARICION
        Me._grdEmpresas.BeginInit()
        ' BeginInit on both the grid and the source defers layout until the matching EndInit calls
        ' below.
        uDataSource.BeginInit()

        ' CREAR Y AGREGAR COLUMNAS A CDS
        uDataSource.Band.Columns.Add(COLEM_Empresa, GetType(System.String))
        uDataSource.Band.Columns.Add(COLEM_TotalCobros, GetType(System.String))
        uDataSource.Band.Columns.Add(COLEM_TotalPagos, GetType(System.String))
        uDataSource.Band.Columns.Add(COLEM_TotalEmpresa, GetType(System.String))
        uDataSource.Band.Columns.Add(COLEM_Banco, GetType(System.String))
        uDataSource.Band.Columns.Add(COLEM_Caja, GetType(System.String))
        uDataSource.Band.Columns.Add(COLEM_Remanente, GetType(System.String))
        ' All money columns are strings holding formatted amounts; only the period count is a real
        ' Int32.
        uDataSource.Band.Columns.Add(COLEM_NroPeriodos, GetType(System.Int32))

        uGridColumn = New UltraGridColumn(COLEM_Empresa)
        uGridColumn.CellAppearance.ImageHAlign = HAlign.Left
        uGridColumn.Header.Appearance.ImageHAlign = HAlign.Left
        uGridColumn.Header.VisiblePosition = 0
        ' The company name column has a locked width of 100 and serves as the scroll tip field, so
        ' the name shows while scrolling.
        uGridColumn.LockedWidth = True
        uGridColumn.Width = 100
        uGridColumn.MinWidth = 20
        uGridColumn.SortIndicator = SortIndicator.None
        uGridBand.Columns.AddRange(New Object() {uGridColumn})
        Me._selectorColumnaEmpresas.AddGridColumnToSelector(uGridColumn.Key, String.Empty)
        Me._grdEmpresas.DisplayLayout.Bands(0).ScrollTipField = uGridColumn.Key

        uGridColumn = New UltraGridColumn(COLEM_TotalCobros)
        uGridColumn.Header.VisiblePosition = 1
        uGridColumn.Header.Appearance.TextHAlign = HAlign.Right
        uGridColumn.CellAppearance.TextHAlign = HAlign.Right
        uGridColumn.Width = 100
        uGridColumn.MinWidth = 20
        uGridColumn.SortIndicator = SortIndicator.None
        uGridBand.Columns.AddRange(New Object() {uGridColumn})
        Me._selectorColumnaEmpresas.AddGridColumnToSelector(uGridColumn.Key, String.Empty)

        uGridColumn = New UltraGridColumn(COLEM_TotalPagos)
        uGridColumn.Header.VisiblePosition = 2
        uGridColumn.Header.Appearance.TextHAlign = HAlign.Right
        uGridColumn.CellAppearance.TextHAlign = HAlign.Right
        uGridColumn.Width = 100
        uGridColumn.MinWidth = 20
        uGridColumn.SortIndicator = SortIndicator.None
        uGridBand.Columns.AddRange(New Object() {uGridColumn})
        Me._selectorColumnaEmpresas.AddGridColumnToSelector(uGridColumn.Key, String.Empty)

        uGridColumn = New UltraGridColumn(COLEM_TotalEmpresa)
        uGridColumn.Header.VisiblePosition = 3
        uGridColumn.Header.Appearance.TextHAlign = HAlign.Right
        uGridColumn.CellAppearance.TextHAlign = HAlign.Right
        uGridColumn.Width = 100
        uGridColumn.MinWidth = 20
        uGridColumn.SortIndicator = SortIndicator.None
        uGridBand.Columns.AddRange(New Object() {uGridColumn})
        Me._selectorColumnaEmpresas.AddGridColumnToSelector(uGridColumn.Key, String.Empty)

        uGridColumn = New UltraGridColumn(COLEM_Banco)
        uGridColumn.Header.VisiblePosition = 4
        uGridColumn.Header.Appearance.TextHAlign = HAlign.Right
        uGridColumn.CellAppearance.TextHAlign = HAlign.Right
        uGridColumn.Width = 100
        uGridColumn.MinWidth = 20
        uGridColumn.SortIndicator = SortIndicator.None
        uGridBand.Columns.AddRange(New Object() {uGridColumn})
        Me._selectorColumnaEmpresas.AddGridColumnToSelector(uGridColumn.Key, String.Empty)

        uGridColumn = New UltraGridColumn(COLEM_Caja)
        uGridColumn.Header.VisiblePosition = 5
        uGridColumn.Header.Appearance.TextHAlign = HAlign.Right
        uGridColumn.CellAppearance.TextHAlign = HAlign.Right
        uGridColumn.Width = 100
        uGridColumn.MinWidth = 20
        uGridColumn.SortIndicator = SortIndicator.None
        uGridBand.Columns.AddRange(New Object() {uGridColumn})
        Me._selectorColumnaEmpresas.AddGridColumnToSelector(uGridColumn.Key, String.Empty)

        uGridColumn = New UltraGridColumn(COLEM_Remanente)
        uGridColumn.Header.VisiblePosition = 6
        uGridColumn.Header.Appearance.TextHAlign = HAlign.Right
        uGridColumn.CellAppearance.TextHAlign = HAlign.Right
        uGridColumn.Width = 100
        uGridColumn.MinWidth = 20
        uGridColumn.SortIndicator = SortIndicator.None
        uGridBand.Columns.AddRange(New Object() {uGridColumn})
        Me._selectorColumnaEmpresas.AddGridColumnToSelector(uGridColumn.Key, String.Empty)

        uGridColumn = New UltraGridColumn(COLEM_NroPeriodos)
        uGridColumn.Header.VisiblePosition = 7
        uGridColumn.Header.Appearance.TextHAlign = HAlign.Right
        uGridColumn.CellAppearance.TextHAlign = HAlign.Right
        uGridColumn.Width = 100
        uGridColumn.MinWidth = 20
        ' The period count column is hidden but is still registered with the column chooser.
        uGridColumn.Hidden = True
        uGridColumn.SortIndicator = SortIndicator.None
        uGridBand.Columns.AddRange(New Object() {uGridColumn})
        Me._selectorColumnaEmpresas.AddGridColumnToSelector(uGridColumn.Key, String.Empty)

        ' FINALIZAR INICIALIZACION DE ELEMENTOS QUE INFLUYEN EN SU APARICION
        uDataSource.EndInit()
        Me._grdEmpresas.EndInit()

        ' FINALIZAR INICIALIZACION DE PROPIEDADES
        Me.IsLoading = False
    End Sub
    ' ------------------------------------
    ' LLEVAR LA DATA DEL GRID DEL PANEL SELECCIONADO
    ' ------------------------------------
    Private Sub ActualizarDataDelGridEmpresas(ByVal bEvitarReseleccionarActivo As Boolean, Optional ByVal iActivoItemID As Integer = -1)
        ' Reloads one row per checked company and sums the four raw figures for the totals grid.
        ' With bEvitarReseleccionarActivo True, the previously active company row is reactivated.
        ' An explicit iActivoItemID of 0 or more takes precedence over the current row.
        Dim dBancoEmpresas As Double, dBancoEmpresasTotal As Double
        Dim dCajaEmpresas As Double, dCajaEmpresasTotal As Double
        Dim dCobrosEmpresas As Double, dCobrosEmpresasTotales As Double
        Dim dPagosEmpresas As Double, dPagosEmpresasTotales As Double
        Dim dtFechaPeriodoInicial As Date
        Dim dtFechaPeriodoFinalEstudiado As Date
        Dim oEmpresa As EmpresaEntity
        Dim oEmpresaSeleccionada As EmpresaEntity
        Dim nMWEmpresa As AlroVio.EmpresaSeleccionada

        ' Eight slots, matching the data source columns in order: name, receipts, negated
        ' payments, net, bank, cash, bank plus cash and period count.
        Dim params(7) As Object
        Dim nSimpleItemCheckList As SimpleItemCheckList
        nSimpleItemCheckList = Nothing
        nMWEmpresa = Nothing
        oEmpresaSeleccionada = Nothing

        Dim rowActivo As UltraGridRow
        Dim uGridRow As UltraGridRow

        Dim oUsuario As UsuarioEntity
        Dim oUsuarioConectado As UsuarioConectado = Nothing
        ' ----------------------------------------------------------------------------
        ' QUE NO INICIE LA LISTA
        oUsuario = Nothing
        dtFechaPeriodoInicial = Nothing
        dtFechaPeriodoFinalEstudiado = Nothing
        oEmpresa = Nothing
        ' ----------------------------------------------------------------------------
        dBancoEmpresas = 0
        dCajaEmpresas = 0
        dCobrosEmpresas = 0
        dPagosEmpresas = 0
        dBancoEmpresasTotal = 0
        dCajaEmpresasTotal = 0
        dCobrosEmpresasTotales = 0
        dPagosEmpresasTotales = 0
        ' ----------------------------------------------------------------------------
        rowActivo = Nothing
        uGridRow = Nothing
        ' ----------------------------------------------------------------------------
        Me.IsLoading = True
        If bEvitarReseleccionarActivo Then
            ' The active company is captured from the row Tag before Rows.Clear below discards the
            ' rows. With False and no id passed, iActivoItemID stays -1 and the first row is
            ' activated at the end.
            If Not Me._grdEmpresas.ActiveRow Is Nothing And iActivoItemID < 0 Then
                iActivoItemID = CType((Me._grdEmpresas.ActiveRow.Tag), EmpresaEntity).Idempresa
            End If
        End If

        nMWEmpresa = SistemaPreferencias.EmpresaSeleccionada
        oEmpresaSeleccionada = SistemaPreferencias.EmpresaSeleccionada.Empresa
        oUsuarioConectado = SistemaPreferencias.UsuarioConectado
        oUsuario = SistemaPreferencias.UsuarioConectado.Usuario

        ' ------------------------------------------------------------
        ' OBTENER TOTALES ECONOMICOS 
        ' ------------------------------------------------------------
        dBancoEmpresasTotal = 0
        dCajaEmpresasTotal = 0
        dCobrosEmpresasTotales = 0
        dPagosEmpresasTotales = 0
        ' ----------------------------------------------------------------------------
        ' QUE DEJE DE ACTUALIZAR PARA PROGRESAR LENTAMENTE
        ' ----------------------------------------------------------------------------
        Me._grdEmpresas.BeginUpdate()
        ' ----------------------------------------------------------------------------
        ' LIMPIAR LA DATA DEL GRID
        ' ----------------------------------------------------------------------------
        CType(Me._grdEmpresas.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Clear()
        ' ------------------------------------------------------------
        ' APLICAR SORTING POR COLUMNAS NUMERICAS
        ' ------------------------------------------------------------
        Me._grdEmpresas.DisplayLayout.Bands(0).Columns(COLEM_TotalCobros).SortComparer = New RalvoNia.SortParaDoubleTag()
        ' Cells hold formatted text, so plain text order would not follow the amounts. Each money
        ' cell gets its Double in Tag further down, and these RalvoNia comparers are assigned for
        ' sorting.
        Me._grdEmpresas.DisplayLayout.Bands(0).Columns(COLEM_TotalPagos).SortComparer = New RalvoNia.SortParaDoubleTag()
        Me._grdEmpresas.DisplayLayout.Bands(0).Columns(COLEM_TotalEmpresa).SortComparer = New RalvoNia.SortParaDoubleTag()
        Me._grdEmpresas.DisplayLayout.Bands(0).Columns(COLEM_Banco).SortComparer = New RalvoNia.SortParaDoubleTag()
        Me._grdEmpresas.DisplayLayout.Bands(0).Columns(COLEM_Caja).SortComparer = New RalvoNia.SortParaDoubleTag()
        Me._grdEmpresas.DisplayLayout.Bands(0).Columns(COLEM_Remanente).SortComparer = New RalvoNia.SortParaDoubleTag()
        Me._grdEmpresas.DisplayLayout.Bands(0).Columns(COLEM_NroPeriodos).SortComparer = New RalvoNia.SortParaIntegerColumna()
        '
        If Me.cboEmpresas.CheckedItems.Count > 0 Then
            '-------------------------------------------------------------------------------------------------------------------------
            ' ENTRAR A CADA UNA DE LAS EMPRESAS
            '-------------------------------------------------------------------------------------------------------------------------
            For Each nSimpleItemCheckList In Me.cboEmpresas.CheckedItems
                ' The company entity travels in the combo item's tag, as set in LlevarEmpresas.
                oEmpresa = nSimpleItemCheckList.ItemTag
                '--------------------------------------------------------------------------------------------------------------------------
                dtFechaPeriodoInicial = PeriodoInfo.ObtenerPeriodoPrimerDia(Today, oEmpresa.FechaPeriodoInicialEmpresa)
                dtFechaPeriodoFinalEstudiado = PeriodoInfo.ObtenerPeriodoUltimoUltimoDia(oEmpresa)
                ' ------------------------------------------------------------------------------------------------------------------------
                ' LLAMAR AL METODO QUE OBTIENE LOS TOTALES DE LA EMPRESA
                ' ------------------------------------------------------------------------------------------------------------------------
                SoporteEmpresas.ObtenerEmpresaConsolidacion(oEmpresa.Idempresa, dtFechaPeriodoInicial, dtFechaPeriodoFinalEstudiado, dBancoEmpresas, dCajaEmpresas, dCobrosEmpresas, dPagosEmpresas)
                ' ------------------------------------------------------------------------------------------------------------------------
                params(0) = oEmpresa.NombreEmpresa
                ' ObtenerEmpresaConsolidacion leaves the company's bank, cash, receipts and
                ' payments in the four Double variables used below. Example: receipts 1000,
                ' payments 400, bank 250 and cash 50 give formatted texts for 1000, -400, 600,
                ' 250, 50 and 300.
                params(1) = PresentacionNumeros.GetDoubleAsMoneyString(dCobrosEmpresas)
                ' Payments are shown negated, so a positive payment total appears as a negative
                ' amount and, by the color rule below, in the negative color.
                params(2) = PresentacionNumeros.GetDoubleAsMoneyString(-dPagosEmpresas)
                params(3) = PresentacionNumeros.GetDoubleAsMoneyString(dCobrosEmpresas - dPagosEmpresas)
                params(4) = PresentacionNumeros.GetDoubleAsMoneyString(dBancoEmpresas)
                params(5) = PresentacionNumeros.GetDoubleAsMoneyString(dCajaEmpresas)
                params(6) = PresentacionNumeros.GetDoubleAsMoneyString(dBancoEmpresas + dCajaEmpresas)
                ' The period count shown is PeriodosEnEstudioEmpresa plus one, so a value of 0
                ' shows as 1.
                params(7) = oEmpresa.PeriodosEnEstudioEmpresa + 1

                ' ------------------------------------------------------------------------------------------------------------------------
                ' SUMATORIOS DE ACTUALIZACION DE TOTALES
                ' ------------------------------------------------------------------------------------------------------------------------
                dBancoEmpresasTotal = dBancoEmpresasTotal + dBancoEmpresas
                ' Raw figures are summed, not the display strings; payments are accumulated
                ' positive and are negated only when the totals row is built.
                dCajaEmpresasTotal = dCajaEmpresasTotal + dCajaEmpresas
                dCobrosEmpresasTotales = dCobrosEmpresasTotales + dCobrosEmpresas
                dPagosEmpresasTotales = dPagosEmpresasTotales + dPagosEmpresas
                ' ------------------------------------------------------------------------------------------------------------------------
                ' AGREGAR EL REGISTRO A LA DATA DEL GRID
                ' ------------------------------------------------------------------------------------------------------------------------
                CType(Me._grdEmpresas.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Add(params)
                ' The new row is taken as the grid's last row. Its Tag and cell Tags carry the
                ' entity and the numbers that sorting, recoloring on activation and reselection
                ' read later.
                uGridRow = Me._grdEmpresas.Rows(Me._grdEmpresas.Rows.Count - 1)
                ' ------------------------------------------------------------------------------------------------------------------------
                ' SUMATORIOS DE ACTUALIZACION DE TOTALES
                ' ------------------------------------------------------------------------------------------------------------------------
                uGridRow.Tag = oEmpresa
                uGridRow.Cells(COLEM_TotalCobros).Tag = dCobrosEmpresas
                uGridRow.Cells(COLEM_TotalPagos).Tag = -dPagosEmpresas
                uGridRow.Cells(COLEM_TotalEmpresa).Tag = dCobrosEmpresas - dPagosEmpresas
                uGridRow.Cells(COLEM_Banco).Tag = dBancoEmpresas
                uGridRow.Cells(COLEM_Caja).Tag = dCajaEmpresas
                uGridRow.Cells(COLEM_Remanente).Tag = dBancoEmpresas + dCajaEmpresas
                uGridRow.Cells(COLEM_NroPeriodos).Tag = oEmpresa.PeriodosEnEstudioEmpresa + 1

                ' Each amount is black when zero or positive and in the user's negative color
                ' otherwise; _gridBeforeRowActivate applies the same test to these Tags when
                ' activation changes.
                uGridRow.Cells(COLEM_TotalCobros).Appearance.ForeColor = IIf((dCobrosEmpresas >= 0), System.Drawing.Color.Black, oUsuarioConectado.ColorParaRemanentesNegativos)
                uGridRow.Cells(COLEM_TotalPagos).Appearance.ForeColor = IIf((-dPagosEmpresas >= 0), System.Drawing.Color.Black, oUsuarioConectado.ColorParaRemanentesNegativos)
                uGridRow.Cells(COLEM_TotalEmpresa).Appearance.ForeColor = IIf((dCobrosEmpresas - dPagosEmpresas >= 0), System.Drawing.Color.Black, oUsuarioConectado.ColorParaRemanentesNegativos)
                uGridRow.Cells(COLEM_Banco).Appearance.ForeColor = IIf((dBancoEmpresas >= 0), System.Drawing.Color.Black, oUsuarioConectado.ColorParaRemanentesNegativos)
                uGridRow.Cells(COLEM_Caja).Appearance.ForeColor = IIf((dCajaEmpresas >= 0), System.Drawing.Color.Black, oUsuarioConectado.ColorParaRemanentesNegativos)
                uGridRow.Cells(COLEM_Remanente).Appearance.ForeColor = IIf((dBancoEmpresas + dCajaEmpresas >= 0), System.Drawing.Color.Black, oUsuarioConectado.ColorParaRemanentesNegativos)

                ' ------------------------------------------------------------------------------------------------------------------------
                ' GUARDAR EL ROW PARA ACTIVARLO DESPUES DE FINALIZAR EL PROCESO
                ' ------------------------------------------------------------------------------------------------------------------------
                If oEmpresa.Idempresa = iActivoItemID Then
                    ' Only remembered here and activated after EndUpdate, so the activation
                    ' handlers see a finished grid.
                    rowActivo = uGridRow

                End If
            Next
        End If
        Me._grdEmpresas.EndUpdate()
        ' ----------------------------------------------------------------------------

        ' ----------------------------------------------------------------------------
        ' LLEVAR SORTED COLUMN
        ' ----------------------------------------------------------------------------
        If Me._grdEmpresas.DisplayLayout.Bands(0).SortedColumns.Count > 0 Then
            ' When the user has sorted a column, the first sorted column's indicator is cleared
            ' and restored, so the new rows are sorted again in the same direction.
            Dim uGridSort As UltraGridColumn = Me._grdEmpresas.DisplayLayout.Bands(0).SortedColumns(0)
            Dim uSortIndicator As Infragistics.Win.UltraWinGrid.SortIndicator = Me._grdEmpresas.DisplayLayout.Bands(0).SortedColumns(0).SortIndicator

            uGridSort.SortIndicator = Infragistics.Win.UltraWinGrid.SortIndicator.None
            uGridSort.SortIndicator = uSortIndicator
        End If
        ' ----------------------------------------------------------------------------------
        ' QUE SELECCIONE EL OBJETO QUE TRATO DE SELECCIONAR DE LO CONTRARIO NO LO HACE
        ' ----------------------------------------------------------------------------------
        If Not rowActivo Is Nothing Then
            ' The remembered company row is reactivated, otherwise the first row when any exist.
            ' Activation raises BeforeRowActivate, which gives that row white text.
            Me._grdEmpresas.ActiveRow = rowActivo
        Else
            If Me._grdEmpresas.Rows.Count > 0 Then
                Me._grdEmpresas.ActiveRow = Me._grdEmpresas.Rows(0)
            End If
        End If
        '-------------------------------------------------------------------------------------------------
        Me.IsLoading = False
        ' Called after IsLoading is lowered, because the method returns early while loading.
        Me.ActualizarHabilitacionYTooltipsParaHerramientas()
        ' The totals grid is refreshed last, from the four sums; with no checked companies all
        ' sums are 0 and the totals row shows zeros.
        Me.Invalidate()


        '-------------------------------------------------------------------------------------------------
        ' EJECUTAR METODO QUE ACTUALIZA LOS TOTALES
        '-------------------------------------------------------------------------------------------------
        Call Me.ActualizarDataDelGridEmpresasTotal(dBancoEmpresasTotal, dCajaEmpresasTotal, dCobrosEmpresasTotales, dPagosEmpresasTotales)
    End Sub

#End Region

#Region "TOTALES"
    ' ------------------------------------
    ' INICIALIZAR GRID COLUMNAS TOTAL
    ' ------------------------------------
    Private Sub InicializarGridColumsEmpresasTotal()
        ' OBJETOS GLOBALES PARA EL GRIDS
        Dim uGridBand As Infragistics.Win.UltraWinGrid.UltraGridBand = Me._grdEmpresasTotal.DisplayLayout.Bands(0)
        ' Builds the totals grid the same way as the companies grid, with six string columns. The
        ' data source order is receipts, payments, net, bank, cash and balance, which matches the
        ' params array in ActualizarDataDelGridEmpresasTotal.
        Dim uGridColumn As UltraGridColumn = Nothing
        Dim uDataSource As Infragistics.Win.UltraWinDataSource.UltraDataSource = Nothing

        ' INICIALIZA PROPIEDADES
        Me.IsLoading = True

        ' INICIALIZA OBJETOS
        Me._selectorColumnaEmpresasTotal.Clear()
        Me._selectorColumnaEmpresasTotal = New SelectorColumna(Me._grdEmpresasTotal)
        uDataSource = New Infragistics.Win.UltraWinDataSource.UltraDataSource
        Me._grdEmpresasTotal.DataSource = uDataSource

        ' INICIALIZA ELEMENTOS QUE INFLUYEN EN SU APARICION
        Me._grdEmpresasTotal.BeginInit()
        uDataSource.BeginInit()

        ' CREAR Y AGREGAR COLUMNAS A CDS
        uDataSource.Band.Columns.Add(COLET_CobrosDiarios, GetType(System.String))
        uDataSource.Band.Columns.Add(COLET_PagoDiarios, GetType(System.String))
        uDataSource.Band.Columns.Add(COLET_TotalDiario, GetType(System.String))
        uDataSource.Band.Columns.Add(COLET_Banco, GetType(System.String))
        uDataSource.Band.Columns.Add(COLET_Caja, GetType(System.String))
        uDataSource.Band.Columns.Add(COLET_Remanente, GetType(System.String))


        uGridColumn = New UltraGridColumn(COLET_CobrosDiarios)
        uGridColumn.Header.VisiblePosition = 0
        uGridColumn.Header.Appearance.TextHAlign = HAlign.Right
        uGridColumn.CellAppearance.TextHAlign = HAlign.Right
        uGridColumn.CellActivation = Activation.NoEdit
        uGridColumn.Width = 100
        uGridColumn.MinWidth = 20
        ' Sorting is disabled on these columns; ActualizarDataDelGridEmpresasTotal always leaves
        ' exactly one row.
        uGridColumn.SortIndicator = SortIndicator.Disabled
        uGridBand.Columns.AddRange(New Object() {uGridColumn})
        Me._selectorColumnaEmpresasTotal.AddGridColumnToSelector(uGridColumn.Key, String.Empty)

        uGridColumn = New UltraGridColumn(COLET_PagoDiarios)
        uGridColumn.Header.VisiblePosition = 1
        uGridColumn.Header.Appearance.TextHAlign = HAlign.Right
        uGridColumn.CellAppearance.TextHAlign = HAlign.Right
        uGridColumn.Width = 100
        uGridColumn.MinWidth = 20
        uGridColumn.SortIndicator = SortIndicator.Disabled
        uGridBand.Columns.AddRange(New Object() {uGridColumn})
        Me._selectorColumnaEmpresasTotal.AddGridColumnToSelector(uGridColumn.Key, String.Empty)

        uGridColumn = New UltraGridColumn(COLET_TotalDiario)
        uGridColumn.Header.VisiblePosition = 2
        uGridColumn.Header.Appearance.TextHAlign = HAlign.Right
        uGridColumn.CellAppearance.TextHAlign = HAlign.Right
        uGridColumn.Width = 100
        uGridColumn.MinWidth = 20
        uGridColumn.SortIndicator = SortIndicator.Disabled
        uGridBand.Columns.AddRange(New Object() {uGridColumn})
        Me._selectorColumnaEmpresasTotal.AddGridColumnToSelector(uGridColumn.Key, String.Empty)

        uGridColumn = New UltraGridColumn(COLET_Banco)
        uGridColumn.Header.VisiblePosition = 3
        uGridColumn.Header.Appearance.TextHAlign = HAlign.Right
        uGridColumn.CellAppearance.TextHAlign = HAlign.Right
        uGridColumn.Width = 100
        uGridColumn.MinWidth = 20
        uGridColumn.SortIndicator = SortIndicator.Disabled
        uGridBand.Columns.AddRange(New Object() {uGridColumn})
        Me._selectorColumnaEmpresasTotal.AddGridColumnToSelector(uGridColumn.Key, String.Empty)

        uGridColumn = New UltraGridColumn(COLET_Caja)
        uGridColumn.Header.VisiblePosition = 4
        uGridColumn.Header.Appearance.TextHAlign = HAlign.Right
        uGridColumn.CellAppearance.TextHAlign = HAlign.Right
        uGridColumn.Width = 100
        uGridColumn.MinWidth = 20
        uGridColumn.SortIndicator = SortIndicator.Disabled
        uGridBand.Columns.AddRange(New Object() {uGridColumn})
        Me._selectorColumnaEmpresasTotal.AddGridColumnToSelector(uGridColumn.Key, String.Empty)

        uGridColumn = New UltraGridColumn(COLET_Remanente)
        uGridColumn.Header.VisiblePosition = 5
        uGridColumn.Header.Appearance.TextHAlign = HAlign.Right
        uGridColumn.CellAppearance.TextHAlign = HAlign.Right
        uGridColumn.Width = 100
        uGridColumn.MinWidth = 20
        uGridBand.Columns.AddRange(New Object() {uGridColumn})
        Me._selectorColumnaEmpresasTotal.AddGridColumnToSelector(uGridColumn.Key, String.Empty)

        ' FINALIZAR INICIALIZACION DE ELEMENTOS QUE INFLUYEN EN SU APARICION

        uDataSource.EndInit()
        Me._grdEmpresasTotal.EndInit()

        ' FINALIZAR INICIALIZACION DE PROPIEDADES
        Me.IsLoading = False
    End Sub

    ''' <summary>
    ''' Replaces the totals grid content with one row built from the sums passed in, applying the
    ''' same negation and color rules as the per-company rows.
    ''' </summary>
    Private Sub ActualizarDataDelGridEmpresasTotal(ByVal dBancoEmpresasTotal As Double, ByVal dCajaEmpresasTotal As Double, ByVal dCobrosEmpresasTotales As Double, ByVal dPagosEmpresasTotales As Double)
        Dim oEmpresaSeleccionada As EmpresaEntity
        Dim nMWEmpresa As AlroVio.EmpresaSeleccionada

        Dim params(5) As Object
        nMWEmpresa = Nothing
        oEmpresaSeleccionada = Nothing

        Dim uGridRow As UltraGridRow
        Dim oUsuario As UsuarioEntity

        Dim oUsuarioConectado As UsuarioConectado = Nothing
        ' ----------------------------------------------------------------------------
        oUsuario = Nothing
        uGridRow = Nothing
        ' ----------------------------------------------------------------------------
        nMWEmpresa = SistemaPreferencias.EmpresaSeleccionada
        ' ----------------------------------------------------------------------------
        oEmpresaSeleccionada = SistemaPreferencias.EmpresaSeleccionada.Empresa
        ' ----------------------------------------------------------------------------


        oUsuarioConectado = SistemaPreferencias.UsuarioConectado
        oUsuario = SistemaPreferencias.UsuarioConectado.Usuario
        '----------------------------------------------------------------------------
        ' QUE DEJE DE ACTUALIZAR PARA PROGRESAR LENTAMENTE
        '----------------------------------------------------------------------------
        Me._grdEmpresasTotal.BeginUpdate()
        '----------------------------------------------------------------------------
        ' LIMPIAR LA DATA DEL GRID
        '----------------------------------------------------------------------------
        CType(Me._grdEmpresasTotal.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Clear()
        '----------------------------------------------------------------------------
        '----------------------------------------------------------------------------
        ' AGREGAR EL REGISTRO A LA DATA DEL GRID
        '----------------------------------------------------------------------------
        params(0) = PresentacionNumeros.GetDoubleAsMoneyString(dCobrosEmpresasTotales)
        ' Example: for two companies with receipts of 1000 and 500 and payments of 400 and 100,
        ' the first three columns show 1500, -500 and 1000.
        params(1) = PresentacionNumeros.GetDoubleAsMoneyString(-dPagosEmpresasTotales)
        params(2) = PresentacionNumeros.GetDoubleAsMoneyString(dCobrosEmpresasTotales - dPagosEmpresasTotales)
        params(3) = PresentacionNumeros.GetDoubleAsMoneyString(dBancoEmpresasTotal)
        params(4) = PresentacionNumeros.GetDoubleAsMoneyString(dCajaEmpresasTotal)
        params(5) = PresentacionNumeros.GetDoubleAsMoneyString(dBancoEmpresasTotal + dCajaEmpresasTotal)

        CType(Me._grdEmpresasTotal.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Add(params)
        ' After Rows.Clear and one Add, the only row is Rows(0); LlevarTexto reads this same row.
        uGridRow = Me._grdEmpresasTotal.Rows(0)
        '----------------------------------------------------------------------------
        ' SUMATORIOS DE ACTUALIZACION DE TOTALES
        '----------------------------------------------------------------------------
        uGridRow.Cells(COLET_CobrosDiarios).Appearance.ForeColor = IIf((dCobrosEmpresasTotales >= 0), System.Drawing.Color.Black, oUsuarioConectado.ColorParaRemanentesNegativos)
        uGridRow.Cells(COLET_PagoDiarios).Appearance.ForeColor = IIf((-dPagosEmpresasTotales >= 0), System.Drawing.Color.Black, oUsuarioConectado.ColorParaRemanentesNegativos)
        uGridRow.Cells(COLET_TotalDiario).Appearance.ForeColor = IIf(dCobrosEmpresasTotales - dPagosEmpresasTotales >= 0, System.Drawing.Color.Black, oUsuarioConectado.ColorParaRemanentesNegativos)
        uGridRow.Cells(COLET_Banco).Appearance.ForeColor = IIf((dBancoEmpresasTotal >= 0), System.Drawing.Color.Black, oUsuarioConectado.ColorParaRemanentesNegativos)
        uGridRow.Cells(COLET_Caja).Appearance.ForeColor = IIf((dCajaEmpresasTotal >= 0), System.Drawing.Color.Black, oUsuarioConectado.ColorParaRemanentesNegativos)
        uGridRow.Cells(COLET_Remanente).Appearance.ForeColor = IIf((dBancoEmpresasTotal + dCajaEmpresasTotal >= 0), System.Drawing.Color.Black, oUsuarioConectado.ColorParaRemanentesNegativos)

        Me._grdEmpresasTotal.EndUpdate()
        ' Refresh after EndUpdate redraws the new values at once.
        Me._grdEmpresasTotal.Refresh()
    End Sub
#End Region

#End Region

#Region "METODO QUE SE USA PARA VERIFICAR SI LA ASD VIGENTE"

    ''' <summary>
    ''' Returns True only when three conditions hold: the value stored under info id 5 is non-empty,
    ''' the value under id 4 is non-empty, and a generated code equals the id 5 value. That code
    ''' comes from Lccre.EcrCV, given the id 4 value, SistemaPreferencias.FX and the date that
    ''' Lccre.DcrCV derives from the id 5 value.
    ''' </summary>
    Private Function EsVigenciaValida() As Boolean
        Dim strFechaActual As String, strFX As String
        Dim bVigente As Boolean = True
        strFX = String.Empty
        strFechaActual = String.Empty

        Dim dtFechaInstalacion As Date           'Fecha predeterminada de inicio del sistema (en fecha)
        Dim strCodigoGenerado As String
        Dim strFechaInstalacion As String = String.Empty  'Fecha predeterminada de inicio del sistema (en texto)
        strCodigoGenerado = String.Empty
        dtFechaInstalacion = Nothing

        '-----------------------------------------------------------------------------------------
        'Obtener la fecha de instalacion del sistema y la fecha actual de la pc
        '-----------------------------------------------------------------------------------------
        strFechaInstalacion = Me.ObtenerValorInfoSistema(5)
        ' Both values come from ObtenerValorInfoSistema, which yields an empty string when the row
        ' is missing or duplicated, so either case makes the check return False.
        strFechaActual = Me.ObtenerValorInfoSistema(4)

        '-----------------------------------------------------------------------------------------
        'Validar ASD: es muy importante efectuar la comparacion con la ASD de instalacion
        'ya que esta solo la hace analista de sistema.
        'Al poner la ASD de instalacion se evita manipulacion de ASD en la BDD.
        '-----------------------------------------------------------------------------------------
        If strFechaInstalacion.Length > 0 Then
            '-----------------------------------------------------------------------------------------
            If strFechaInstalacion.Length = 0 Or strFechaActual.Length = 0 Then
                ' The outer test already requires a non-empty id 5 value, so this branch is taken
                ' only when the id 4 value is empty.
                bVigente = False
            Else
                strFX = SistemaPreferencias.FX
                '------------------------------------------------------------------------------
                Lccre.DcrCV(strFechaInstalacion, dtFechaInstalacion)
                '------------------------------------------------------------------------------
                Lccre.EcrCV(strFechaActual, strFX, dtFechaInstalacion, strCodigoGenerado)
                '-----------------------------------------------------------------------------------------
                If strCodigoGenerado <> strFechaInstalacion Then
                    bVigente = False
                Else
                    bVigente = True
                End If
            End If
        Else
            bVigente = False
        End If
        Return bVigente
    End Function

    ''' <summary>
    ''' Reads one value from the InfoSistema table by id through an LLBLGen collection query.
    ''' </summary>
    Private Function ObtenerValorInfoSistema(ByVal iIdInfoSistema As Integer) As String
        '-----------------------------------------------------------------------------------------
        ' MODULO PARA LA FECHA ACTUAL
        Dim oInfoSistemaColeccion As InfoSistemaCollection = Nothing
        Dim oFiltro As IPredicateExpression = Nothing

        oFiltro = New PredicateExpression
        ' The filter keeps rows whose IdinfoSistema equals the requested id.
        oFiltro.Add(New FieldCompareValuePredicate(InfoSistemaFields.IdinfoSistema, ComparisonOperator.Equal, iIdInfoSistema))
        oInfoSistemaColeccion = New InfoSistemaCollection()
        oInfoSistemaColeccion.GetMulti(oFiltro)
        ' Exactly one match is required; no row, or more than one row, returns an empty string
        ' rather than picking one.
        If oInfoSistemaColeccion.Count = 1 Then
            Return oInfoSistemaColeccion.Item(0).ValorInfoSistema
        Else
            Return String.Empty
        End If
    End Function

#End Region

End Class
