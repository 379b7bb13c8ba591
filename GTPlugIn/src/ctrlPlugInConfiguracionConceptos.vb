' Lists the selected company's concepts in a grid and runs add, edit, view, delete, view-logs and
' a show-active filter from the toolbar tools, the Enter and Delete keys and row double-clicks.
' The constructor builds the grid and registers CDS handlers. ActualizarDataDelGridConceptos fills
' the rows from SoporteConceptos, putting each ConceptoEntity in the row tag and its ApunteTipo
' ids in a cell tag; LlevarTexto later reads those tags to relabel rows in the current language.
' Each action opens one child window held in _frmActualPantalla, records the action and broadcasts
' that a window is open. _FormClosed applies the result, disposes the window and broadcasts that
' it closed. ActualizarHabilitacionYTooltipsParaHerramientas recomputes tool state from user
' permissions, whether rows exist, the active row and PlugInPantallaAbierta.
Option Strict On
Option Explicit On

#Region "IMPORTS"


Imports CysaTo
Imports CysaTo.CollectionClasses
Imports GTAccesoCapaDatos.DaoFactory
Imports CysaTo.EntityClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.RelationClasses
Imports GTAccesoCapaDatos.TypedListClasses
Imports CysaTo.TypedViewClasses

Imports ElviLin
Imports ElviLin.AyudaPantalla

Imports GTAccesoCapaDatosSoporte
Imports GTAccesoCapaDatosSoporte.SortExpressionFactory
Imports GTAccesoCapaDatosSoporte.RelationPredicateBucketFactory

Imports DorraVik
Imports DorraVik.TituloSkin
Imports DorraVik.GridSkinBase
Imports DorraVik.DatosDeOrdenacionDeCol
Imports DorraVik.BackgroundSkinPlugIn
Imports DorraVik.BackgroundSkinBase
Imports DorraVik.BackgroundSkinPlugIn.PicturePosition

Imports AlroVio
Imports AlroVio.SistemaPreferencias
Imports AlroVio.EmpresaSeleccionada
Imports AlroVio.UsuarioConectado

Imports RalvoNia
Imports RalvoNia.AyudaGeneral
Imports RalvoNia.SelectorColumna

Imports QuameDor

Imports MitaVo.SoporteDeIdiomas

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinSchedule
Imports Infragistics.Shared

#End Region

''' <summary>
''' IsLoading, PlugInPantallaAbierta, the Permite* flags, _lsToolbarElementKey and the CDS plumbing
''' are not declared here, so they come from ctrlPlugInBase. This class supplies only the
''' concept-specific behavior on top of them.
''' </summary>
Public Class ctrlPlugInConfiguracionConceptos
    Inherits ctrlPlugInBase

#Region "DECLARACIONES"

#Region "DECLARACIONES.Constantes"

    'Constantes generales para las herramientas:
    Private Const HER_ConceptosAgregar As String = "btnConceptosAgregar"
    ''' <summary>
    ''' The tool keys are registered in InicializarHerramientas and matched by string in
    ''' HerramientaActivada, so a renamed key must be renamed in both places.
    ''' </summary>
    Private Const HER_ConceptosEditar As String = "btnConceptosEditar"
    Private Const HER_ConceptosVisualizar As String = "btnConceptosVisualizar"
    Private Const HER_ConceptosEliminar As String = "btnConceptosEliminar"
    Private Const HER_ConceptosVisualizarLogs As String = "btnConceptosVisualizarLogs"
    ''' <summary>
    ''' ManejarConceptosMostrarActivos looks this key up on the first toolbar and casts it to
    ''' StateButtonTool to read Checked, so the tool must exist there as a state button.
    ''' </summary>
    Private Const HER_ConceptosMostrarActivos As String = "btnConceptosMostrarActivos"

    'Constantes Grid Conceptos:
    Private Const COL_ConceptosNombre As String = "colConceptosNombre"
    ''' <summary>
    ''' Each column key is used for three things: the UltraDataSource column, the grid band column
    ''' and the column selector entry. LlevarTexto also looks headers up by these keys, so all of
    ''' them must stay identical.
    ''' </summary>
    Private Const COL_ConceptosGrupo As String = "colConceptosGrupo"
    Private Const COL_ConceptosTipo As String = "colConceptosTipo"
    Private Const COL_ConceptosEsActivo As String = "colConceptosEsActivo"
    ''' <summary>
    ''' This column starts hidden (see InicializarGridColumnasConceptos), but it is still listed in
    ''' the column selector so it can be shown again.
    ''' </summary>
    Private Const COL_ConceptosNotas As String = "colConceptosNotas"

#End Region

#Region "DECLARACIONES.Controles"

    ''' <summary>
    ''' Created by GridSkinPlugIn.GridSkinNormal in InicializarGrids; it stays Nothing until then,
    ''' so nothing may touch it earlier in the constructor.
    ''' </summary>
    Private _grdConceptos As UltraGrid = Nothing
    ''' <summary>
    ''' Replaced by a fresh instance each time InicializarGridColumnasConceptos runs.
    ''' </summary>
    Private _selectorColumnaConceptos As SelectorColumna = Nothing

#End Region

#Region "DECLARACIONES.Miembros"

    Private _fondoDeControl As BackgroundSkinPlugIn = Nothing
    Private _bCtrlCargando As Boolean = False
    Private _rowUltimoActivo As Infragistics.Win.UltraWinGrid.UltraGridRow = Nothing

    'Miembros para poder controlar la apertura de ventanas:
    Private _frmActualPantalla As MimeNix.DALNENIAForm = Nothing
    ''' <summary>
    ''' The last Checked state read from the show-active button. It is passed as the filter argument
    ''' to ObtenerConceptos and also picks the tooltip text for that tool.
    ''' </summary>
    Private _bMostrarActivosChecked As Boolean = False

    ''' <summary>
    ''' Tells _FormClosed which follow-up to run for the window in _frmActualPantalla. Nada,
    ''' Visualizar and VisualizarLogs have no follow-up, so those windows are only disposed when
    ''' they close.
    ''' </summary>
    Private _actualPantallaAccion As enActualPantallaAccion = enActualPantallaAccion.Nada

#End Region

#End Region


#Region "VENTANAS"

#Region "VENTANAS.Configurar"

    ''' <summary>
    ''' The initialization order matters: the tool keys come first, then the background, headers and
    ''' CDS subscriptions, then the grid, and only after that the grid event handlers.
    ''' </summary>
    Public Sub New()

        Me.InitializeComponent()
        Me.Dock = DockStyle.Fill

        Me.InicializarHerramientas()

        'Inicializo todas las Configuraciones de la Ventana (en orden):

        Me.InicializarFondoDeControl()
        Me.InicializarTitulos()

        Me.InicializarCDS()

        ' InicializarGrids must run before InicializarEventosDeControles, which attaches handlers
        ' to _grdConceptos; in the reverse order AddHandler would hit a null grid reference.
        Me.InicializarGrids()
        Me.InicializarControles()

        Me.InicializarEventosDeControles()

        ' El plug-in ha sido inicializado:
        Me.EsInicializar = True

    End Sub

    ''' <summary>
    ''' Registers the keys of the tools this plug-in owns in the base list. HerramientaActivada
    ''' later receives one of these names when a tool is pressed.
    ''' </summary>
    Private Sub InicializarHerramientas()
        ' Se almacenan los keys de las herramientas que tiene el control:
        _lsToolbarElementKey.Add(HER_ConceptosAgregar)
        _lsToolbarElementKey.Add(HER_ConceptosEditar)
        _lsToolbarElementKey.Add(HER_ConceptosVisualizar)
        _lsToolbarElementKey.Add(HER_ConceptosEliminar)
        _lsToolbarElementKey.Add(HER_ConceptosVisualizarLogs)
        _lsToolbarElementKey.Add(HER_ConceptosMostrarActivos)
    End Sub

    ''' <summary>
    ''' The background box is defined using the control's Size at construction time and handed to
    ''' the base as its paint object.
    ''' </summary>
    Private Sub InicializarFondoDeControl()
        _fondoDeControl = New BackgroundSkinPlugIn
        _fondoDeControl.BackgroundDefineBox(True, Me.Size, 0, -1, 0, -1)
        Me.ControlBackgroundPaint = _fondoDeControl
    End Sub

    Private Sub InicializarTitulos()
        ' En las ventanas iniciales no se actualizan las etiquetas de los titulos:
        Me.HeaderImageLarge = My.Resources.Concepto_48x48
        Me.HeaderImageSmall = My.Resources.Concepto_16x16
    End Sub

    ''' <summary>
    ''' A user change and a company change share one handler, and both reload the grid. Changes to
    ''' concepts, concept tags and apuntes share another handler that does the same reload and
    ''' relabel. Permission and child-window messages refresh only the tools.
    ''' </summary>
    Private Sub InicializarCDS()
        ' Aquellas ventanas sin datos pueden heredar de la clase los distintos comportamientos
        'Nota: La inicializacion es igual para todas las ventanas que eredan de la plugInBase. 

        'Actualizacion de los idiomas:
        Me.AgregarCDS(AlroVio.enCDS.cdsActIdioma, AddressOf _CDS_ActIdioma)

        'Actualizacion del parametro _bCtrlCargando=True ante cambio de usuario conectado:
        Me.AgregarCDS(AlroVio.enCDS.cdsActUsuarioConectado, AddressOf _CDS_ActUsuarioConectado_ActEmpresaCambiar)

        'Actualizacion de los datos del Grid ante el cambio de empresa del usuario:
        Me.AgregarCDS(AlroVio.enCDS.cdsActEmpresaCambiar, AddressOf _CDS_ActUsuarioConectado_ActEmpresaCambiar)

        'Actualizacion de la variable bPlugInPantallaAbierta para verificar que no se abrio una ventana desde un plugIn:
        Me.AgregarCDS(AlroVio.enCDS.cdsActPlugInPantallaAbierta, AddressOf _CDS_ActPlugInPantallaAbierta)

        ' GT: Se actualizan las herramientas ante el cambio de los permisos del usuario conectado:
        Me.AgregarCDS(AlroVio.enCDS.cdsModUsuarioActPermisos, AddressOf _CDS_ModUsuarioActPermisos)

        'Cuando se cambia el estilo, se repinta el control por GridSkinNormal():
        Me.AgregarCDS(AlroVio.enCDS.cdsModUsuarioActPresentacionVisual, AddressOf _CDS_ModUsuarioActPresentacionVisual)

        'Concepto:
        Me.AgregarCDS(AlroVio.enCDS.cdsModConcepto, AddressOf _CDS_ModConcepto_ModEntidades_ModApuntes)
        ' Concept-tag and apunte changes reuse the concept handler, so each of them causes a full
        ' reload of the grid rows.
        Me.AgregarCDS(AlroVio.enCDS.cdsModConceptoTags, AddressOf _CDS_ModConcepto_ModEntidades_ModApuntes)
        Me.AgregarCDS(AlroVio.enCDS.cdsModApunte, AddressOf _CDS_ModConcepto_ModEntidades_ModApuntes)

    End Sub

    Private Sub InicializarGrids()

        'Recupero Colores:
        _grdConceptos = GridSkinPlugIn.GridSkinNormal(Me.Controls, Me.Size, "grdConceptos", 0, 53, 0)
        ' The selector is created here so that InicializarGridColumnasConceptos can call Clear on
        ' it before replacing it; without this line that Clear would act on Nothing.
        _selectorColumnaConceptos = New SelectorColumna(_grdConceptos)

        InicializarGridColumnasConceptos()

        Me.AgregarGridWatch(_grdConceptos)

    End Sub

    Private Sub InicializarControles()
    End Sub

    Private Sub InicializarEventosDeControles()
        ' Edit, delete, view and logs all depend on having an active row, so every row activation
        ' recomputes the tools. During a reload the recompute returns at once because IsLoading is
        ' True.
        AddHandler _grdConceptos.AfterRowActivate, AddressOf _gridAfterRowActivate
        AddHandler _grdConceptos.KeyDown, AddressOf _gridKeyDown
        AddHandler _grdConceptos.DoubleClickRow, AddressOf _gridDoubleClickRow
    End Sub

#End Region

#Region "VENTANAS.Dibujar"

#Region "VENTANAS.Dibujar.Textos"

    ''' <summary>
    ''' Relabels everything for the current language without querying concepts again. It rebuilds
    ''' the ApunteTipo id-to-text map, resets the headers and tooltips, and rewrites the active and
    ''' type cells of every row from the row and cell tags that ActualizarDataDelGridConceptos left
    ''' behind.
    ''' </summary>
    Private Sub LlevarTexto()

        Dim li_GridRow As UltraGridRow = Nothing
        Dim lo_Concepto As ConceptoEntity = Nothing
        Dim lds_IdApunteTipoXTexto As Dictionary(Of Integer, String) = Nothing
        Dim lo_ColApunteTipo As ApunteTipoCollection = Nothing
        Dim ls_SubObjApunteTipoLista As String = String.Empty
        Dim iApunteTipo As ApunteTipoEntity
        Dim iIdApunteTipo As Integer

        Dim lls_IdApunteTipos As List(Of Integer) = Nothing

        'Pre-cargo los tipos de Apuntes y su IdiomaID (si los hubiera):
        lds_IdApunteTipoXTexto = New Dictionary(Of Integer, String)
        ' Avance and Retroceso get fixed text ids, while every other type uses its own
        ' IdidiomaApunteTipo. Dictionary.Add throws ArgumentException if ObtenerApunteTipos
        ' returns the same IdapunteTipo twice.
        lo_ColApunteTipo = SoporteApunte.ObtenerApunteTipos()

        For Each iApunteTipo In lo_ColApunteTipo
            Select Case iApunteTipo.IdapunteTipo
                Case enDBApunteTipo.Avance
                    lds_IdApunteTipoXTexto.Add(iApunteTipo.IdapunteTipo, TomarTexto(10034))
                Case enDBApunteTipo.Retroceso
                    lds_IdApunteTipoXTexto.Add(iApunteTipo.IdapunteTipo, TomarTexto(10035))
                Case Else
                    lds_IdApunteTipoXTexto.Add(iApunteTipo.IdapunteTipo, TomarTexto(iApunteTipo.IdidiomaApunteTipo))
            End Select
        Next

        Me.HeaderName = TomarTexto(4220)

        '- Grid Conceptos:
        _grdConceptos.DisplayLayout.Bands(0).Columns(COL_ConceptosNombre).Header.Caption = TomarTexto(26400)
        _grdConceptos.DisplayLayout.Bands(0).Columns(COL_ConceptosNombre).Header.ToolTipText = TomarTexto(27401)
        _grdConceptos.DisplayLayout.Bands(0).Columns(COL_ConceptosGrupo).Header.Caption = TomarTexto(12058)
        _grdConceptos.DisplayLayout.Bands(0).Columns(COL_ConceptosGrupo).Header.ToolTipText = TomarTexto(27402)
        _grdConceptos.DisplayLayout.Bands(0).Columns(COL_ConceptosTipo).Header.Caption = TomarTexto(26402)
        _grdConceptos.DisplayLayout.Bands(0).Columns(COL_ConceptosTipo).Header.ToolTipText = TomarTexto(27404)
        _grdConceptos.DisplayLayout.Bands(0).Columns(COL_ConceptosEsActivo).Header.Caption = TomarTexto(12047)
        _grdConceptos.DisplayLayout.Bands(0).Columns(COL_ConceptosEsActivo).Header.ToolTipText = TomarTexto(12047)
        _grdConceptos.DisplayLayout.Bands(0).Columns(COL_ConceptosNotas).Header.Caption = TomarTexto(12014)
        _grdConceptos.DisplayLayout.Bands(0).Columns(COL_ConceptosNotas).Header.ToolTipText = TomarTexto(27403)

        ' Each row's Tag holds the ConceptoEntity set during the grid load. The active cell is
        ' recomputed so its text follows the language change.
        For Each li_GridRow In _grdConceptos.Rows
            lo_Concepto = DirectCast(li_GridRow.Tag, ConceptoEntity)

            'Traduccion EsActivoConcepto:
            li_GridRow.Cells(COL_ConceptosEsActivo).Value = RalvoNia.AyudaGeneral.ObtenerBooleanComoString(lo_Concepto.EsActivoConcepto)

            'Traduccion Lista de TiposDeApuntes:
            lls_IdApunteTipos = DirectCast(DirectCast(li_GridRow.Cells(COL_ConceptosEsActivo), Infragistics.Shared.SubObjectBase).Tag, List(Of Integer))
            ' The type id list is read from the tag of the active cell, which is where
            ' ActualizarDataDelGridConceptos stores it. The text is rebuilt from those ids, for
            ' example ids {A, B} become "[text of A], [text of B]".
            ls_SubObjApunteTipoLista = String.Empty

            For Each iIdApunteTipo In lls_IdApunteTipos
                If ls_SubObjApunteTipoLista.Length = 0 Then
                    ' The first id opens the string with no leading separator, and every later id
                    ' adds ", [text]". An id missing from the map makes the indexer throw
                    ' KeyNotFoundException.
                    ls_SubObjApunteTipoLista = "[" & lds_IdApunteTipoXTexto(iIdApunteTipo) & "]"
                Else
                    ls_SubObjApunteTipoLista &= ", [" & lds_IdApunteTipoXTexto(iIdApunteTipo) & "]"
                End If
            Next

            li_GridRow.Cells(COL_ConceptosTipo).Value = ls_SubObjApunteTipoLista
        Next

        ' Actualizar los textos de los items:
        _selectorColumnaConceptos.LlevatTexto(COL_ConceptosNombre, TomarTexto(26400))
        ' Gives the column selector the same captions as the headers, using the same text ids as
        ' the matching header lines above.
        _selectorColumnaConceptos.LlevatTexto(COL_ConceptosGrupo, TomarTexto(12058))
        _selectorColumnaConceptos.LlevatTexto(COL_ConceptosTipo, TomarTexto(26402))
        _selectorColumnaConceptos.LlevatTexto(COL_ConceptosEsActivo, TomarTexto(12047))
        _selectorColumnaConceptos.LlevatTexto(COL_ConceptosNotas, TomarTexto(12014))

    End Sub

    ''' <summary>
    ''' Recalculates the grid row height for the current text style, then repaints the control.
    ''' </summary>
    Private Sub LlevarEstiloTexto()
        Call GridSkinBase.LlevarGridAltura(_grdConceptos)
        Me.Invalidate()
    End Sub

#End Region

#Region "VENTANAS.Dibujar.CambioCDS"

    Private Sub _CDS_ActIdioma(ByVal data As Object)
        ' El cambio de idioma actualiza el texto:
        Me.LlevarTexto()
    End Sub

    ''' <summary>
    ''' Reloads with False, so the previously active concept is not searched for and the first row
    ''' becomes active. LlevarTexto then relabels the new rows and LlevarEstiloTexto applies the row
    ''' height.
    ''' </summary>
    Private Sub _CDS_ActUsuarioConectado_ActEmpresaCambiar(ByVal data As Object)
        ' El cambio de empresa del usuario actualiza el Grid y sus textos:
        Me.ActualizarDataDelGridConceptos(False)
        Me.LlevarTexto()
        Me.LlevarEstiloTexto()
    End Sub

    Private Sub _CDS_ActPlugInPantallaAbierta(ByVal data As Object)
        ' Determino si se abrio un ChildPlugIn a este PlugIn, y actualizo las herramientas:
        Me.PlugInPantallaAbierta = CBool(data)
        Me.ActualizarHabilitacionYTooltipsParaHerramientas()
    End Sub

    Private Sub _CDS_ModUsuarioActPermisos(ByVal data As Object)
        ' Determino el cambio en los permisos del usuario y actualizo las herramientas:
        Me.ActualizarHabilitacionYTooltipsParaHerramientas()
    End Sub

    Private Sub _CDS_ModUsuarioActPresentacionVisual(ByVal data As Object)
        'Actualizo la presentacion del grid y las herramientas:
        Call LlevarEstiloTexto()
    End Sub
    ''' <summary>
    ''' Any concept, concept-tag or apunte change reloads the grid with False, so the active row
    ''' resets to the first row and is then relabeled and restyled.
    ''' </summary>
    Private Sub _CDS_ModConcepto_ModEntidades_ModApuntes(ByVal data As Object)
        Me.ActualizarDataDelGridConceptos(False)
        Me.LlevarTexto()
        Me.LlevarEstiloTexto()
    End Sub

#End Region

#End Region

#Region "VENTANAS.ManejoDeHerramientas"

    ''' <summary>
    ''' Sets each tool's permission flag and its Permite* runtime flag together with enabled and
    ''' disabled tooltips and a shortcut, then hands them to the base overload. The first flag
    ''' depends only on permissions. The Permite* flag also requires that no child window is open
    ''' and, for row-based tools, that rows exist and one is active.
    ''' </summary>
    Protected Overrides Sub ActualizarHabilitacionYTooltipsParaHerramientas()

        Dim abInfraHabilitar As Boolean
        Dim bHayFilas As Boolean = False
        Dim bHayFilaActiva As Boolean = False
        Dim strInfraTooltipHabilitado As String = String.Empty
        Dim strInfraTooltipDeshabilitado As String = String.Empty
        Dim loUsuarioConectado As UsuarioConectado = Nothing

        'NOTA: (COMO NORMA EN ESTE PLUGIN): SI ES INVISIBLE O ESTA CARGANDO, NO ACTIVA LAS HERRAMIENTAS.

        If (Not Me.EsVisible()) Or (Me.IsLoading) Then
            ' Returning here leaves every tool and Permite* flag as it was.
            ' ActualizarDataDelGridConceptos clears IsLoading before calling this method again, so
            ' tool state catches up after each reload.
            Exit Sub
        End If

        'Verifico los permisos del usuario:
        loUsuarioConectado = SistemaPreferencias.UsuarioConectado

        'Determino condiciones necesarias:
        bHayFilas = (_grdConceptos.Rows.Count > 0)
        ' Both conditions are read once and reused by every row-based tool below.
        bHayFilaActiva = (Not _grdConceptos.ActiveRow Is Nothing)

        '- HER_ConceptosAgregar:
        If (loUsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.ConfiguracionAccesoTotal) Or _
            loUsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.MovimientoConcepto_Escritura)) Then
            ' Adding needs no row, so only an open child window can disable the tool. Full access
            ' or concept-write permission is enough to get it.
            abInfraHabilitar = True
            Me.PermiteAgregar = (Not Me.PlugInPantallaAbierta)

            strInfraTooltipHabilitado = TomarTexto(26200)
            strInfraTooltipDeshabilitado = String.Empty
            If Me.PlugInPantallaAbierta Then
                strInfraTooltipDeshabilitado = TomarTexto(14000)
            End If

        Else
            'El usuario no tiene permisos para usar Conceptos (OJO: SUELE ACCEDER PERMISOS DE LECTURA):
            abInfraHabilitar = False
            Me.PermiteAgregar = False

            strInfraTooltipHabilitado = String.Empty
            strInfraTooltipDeshabilitado = String.Empty
        End If
        Call Me.ActualizarHabilitacionYTooltipsParaHerramientas(HER_ConceptosAgregar, abInfraHabilitar, Me.PermiteAgregar,
                                                                strInfraTooltipHabilitado, strInfraTooltipDeshabilitado, Shortcut.F3)

        '- HER_ConceptosEditar:
        If loUsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.ConfiguracionAccesoTotal) Then
            ' Editing needs full access. Example: with 5 rows and no active row, PermiteEditar is
            ' False and the disabled tooltip is text 14002.
            abInfraHabilitar = True
            Me.PermiteEditar = (Not Me.PlugInPantallaAbierta) And bHayFilas And bHayFilaActiva

            strInfraTooltipHabilitado = TomarTexto(26201)
            strInfraTooltipDeshabilitado = String.Empty
            ' Only the first failing reason is shown: no rows, then no active row, then an open
            ' window. With 0 rows and a window open, the tooltip is 14001.
            If (Not bHayFilas) Then
                strInfraTooltipDeshabilitado = TomarTexto(14001)
            ElseIf (Not bHayFilaActiva) Then
                strInfraTooltipDeshabilitado = TomarTexto(14002)
            ElseIf Me.PlugInPantallaAbierta Then
                strInfraTooltipDeshabilitado = TomarTexto(14000)
            End If
        Else
            'El usuario tiene permisos de lectura. No tiene acceso a Editar, pero puede visualizar:
            abInfraHabilitar = False
            Me.PermiteEditar = False

            strInfraTooltipHabilitado = String.Empty
            strInfraTooltipDeshabilitado = String.Empty
        End If
        Call Me.ActualizarHabilitacionYTooltipsParaHerramientas(HER_ConceptosEditar, abInfraHabilitar, Me.PermiteEditar,
                                                                strInfraTooltipHabilitado, strInfraTooltipDeshabilitado, Shortcut.F2)


        '- HER_ConceptosEliminar:
        If loUsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.ConfiguracionAccesoTotal) Then
            'El usuario tiene permisos para todas las acciones:
            abInfraHabilitar = True
            ' Delete follows the same rules and tooltip order as Edit, including the full-access
            ' requirement.
            Me.PermiteEliminar = (Not Me.PlugInPantallaAbierta) And bHayFilas And bHayFilaActiva

            strInfraTooltipHabilitado = TomarTexto(26205)
            strInfraTooltipDeshabilitado = String.Empty
            If (Not bHayFilas) Then
                strInfraTooltipDeshabilitado = TomarTexto(14001)
            ElseIf (Not bHayFilaActiva) Then
                strInfraTooltipDeshabilitado = TomarTexto(14002)
            ElseIf Me.PlugInPantallaAbierta Then
                strInfraTooltipDeshabilitado = TomarTexto(14000)
            End If
        Else
            'El usuario tiene permisos de lectura. No tiene acceso a Eliminar, pero puede visualizar:
            abInfraHabilitar = False
            Me.PermiteEliminar = False

            strInfraTooltipHabilitado = String.Empty
            strInfraTooltipDeshabilitado = String.Empty
        End If
        Call Me.ActualizarHabilitacionYTooltipsParaHerramientas(HER_ConceptosEliminar, abInfraHabilitar, Me.PermiteEliminar,
                                                                strInfraTooltipHabilitado, strInfraTooltipDeshabilitado, Shortcut.F4)


        '- HER_ConceptosVisualizar:
        If Not loUsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.ConfiguracionAccesoTotal) Then
            'El usuario no tiene permiso de Edicion, por lo tanto, podra visualizar:
            abInfraHabilitar = True
            ' View is enabled only for users without full access, so exactly one of Edit and View
            ' can be on, and the two can share F2. A user who has only concept-write permission
            ' can add and view but cannot edit or delete.
            Me.PermiteVisualizar = (Not Me.PlugInPantallaAbierta) And bHayFilas And bHayFilaActiva

            strInfraTooltipHabilitado = TomarTexto(26202)
            strInfraTooltipDeshabilitado = String.Empty
            If (Not bHayFilas) Then
                strInfraTooltipDeshabilitado = TomarTexto(14001)
            ElseIf (Not bHayFilaActiva) Then
                strInfraTooltipDeshabilitado = TomarTexto(14002)
            ElseIf Me.PlugInPantallaAbierta Then
                strInfraTooltipDeshabilitado = TomarTexto(14000)
            End If
        Else
            'El usuario tiene permiso de Edicion, por lo tanto, no podra visualizar porque podra editar el Concepto:
            abInfraHabilitar = False
            Me.PermiteVisualizar = False

            strInfraTooltipHabilitado = String.Empty
            strInfraTooltipDeshabilitado = String.Empty
        End If
        Call Me.ActualizarHabilitacionYTooltipsParaHerramientas(HER_ConceptosVisualizar, abInfraHabilitar, Me.PermiteVisualizar,
                                                                strInfraTooltipHabilitado, strInfraTooltipDeshabilitado, Shortcut.F2)


        '- HER_ConceptosVisualizarLogs:
        If loUsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.LogsVer) Then
            abInfraHabilitar = True
            ' The logs tool depends on LogsVer alone, not on full access, and uses the same row
            ' and window checks as Edit.
            Me.PermiteVisualizarLogs = (Not Me.PlugInPantallaAbierta) And bHayFilas And bHayFilaActiva

            strInfraTooltipHabilitado = TomarTexto(26203)
            strInfraTooltipDeshabilitado = String.Empty
            If (Not bHayFilas) Then
                strInfraTooltipDeshabilitado = TomarTexto(14001)
            ElseIf (Not bHayFilaActiva) Then
                strInfraTooltipDeshabilitado = TomarTexto(14002)
            ElseIf Me.PlugInPantallaAbierta Then
                strInfraTooltipDeshabilitado = TomarTexto(14000)
            End If
        Else
            'El usuario no esta autorizado a ver los modulos log de conceptos:
            abInfraHabilitar = False
            Me.PermiteVisualizarLogs = False

            strInfraTooltipHabilitado = String.Empty
            strInfraTooltipDeshabilitado = String.Empty
        End If
        Call Me.ActualizarHabilitacionYTooltipsParaHerramientas(HER_ConceptosVisualizarLogs, abInfraHabilitar, Me.PermiteVisualizarLogs,
                                                                strInfraTooltipHabilitado, strInfraTooltipDeshabilitado, Shortcut.F7)

        '- HER_ConceptosMostrarActivos:
        If (loUsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.ConfiguracionAccesoTotal) Or _
            loUsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.MovimientoConcepto_Escritura)) Then
            abInfraHabilitar = True
            ' Show/hide stays usable while a child window is open; only permissions decide it.
            Me.PermiteMostrarOcultar = True

            strInfraTooltipDeshabilitado = String.Empty
            ' The tooltip follows the button's last read state: 27405 when it is checked, 27406
            ' otherwise.
            If _bMostrarActivosChecked Then
                strInfraTooltipHabilitado = TomarTexto(27405)
            Else
                strInfraTooltipHabilitado = TomarTexto(27406)
            End If
        Else
            'El usuario tiene permisos de lectura. No tiene acceso a Editar, pero puede visualizar:
            abInfraHabilitar = False
            Me.PermiteMostrarOcultar = False

            strInfraTooltipHabilitado = String.Empty
            strInfraTooltipDeshabilitado = String.Empty
        End If
        Call Me.ActualizarHabilitacionYTooltipsParaHerramientas(HER_ConceptosMostrarActivos, abInfraHabilitar, Me.PermiteMostrarOcultar,
                                                                strInfraTooltipHabilitado, strInfraTooltipDeshabilitado, Shortcut.F12)

    End Sub

    ' Manejo de los eventos de las heramientas:
    Protected Overrides Sub HerramientaActivada(ByVal strNombreDeHerramienta As String)
        ' Names that match no HER_ key fall through and do nothing.
        Select Case strNombreDeHerramienta
            Case HER_ConceptosAgregar
                Call ManejarConceptosAgregar()
            Case HER_ConceptosEditar
                Call ManejarConceptosEditar()
            Case HER_ConceptosEliminar
                Call ManejarConceptosEliminar()
            Case HER_ConceptosVisualizar
                Call ManejarConceptosVisualizar()
            Case HER_ConceptosVisualizarLogs
                Call ManejarConceptoVisualizarLogs()
            Case HER_ConceptosMostrarActivos
                Call ManejarConceptosMostrarActivos()
        End Select
    End Sub

    Private Sub ManejarConceptosAgregar()
        'Instancio la ventana para agregar un Concepto:

        _frmActualPantalla = New frmConceptoAgregarEditarVisualizar()
        ' Show(Me) opens the window without blocking, so this method returns at once. The rest of
        ' the flow happens in _FormClosed through the handler attached below.
        DirectCast(_frmActualPantalla, System.Windows.Forms.Form).Show(Me)

        _actualPantallaAccion = enActualPantallaAccion.Agregar

        'Engancho el delegado que libera la ventana:
        AddHandler DirectCast(_frmActualPantalla, System.Windows.Forms.Form).FormClosed, AddressOf _FormClosed

        ' La ventana tiene la posibilidad de actualizar el colorSkin. Cambio el estado del PlugInPantallaAbierta a "true":
        Me._CDSEnviar(AlroVio.enCDS.cdsActPlugInPantallaAbierta, True, True)
    End Sub

    Private Sub ManejarConceptosEditar()
        'Tag con el objeto ConceptoEntity:

        If Not _grdConceptos.ActiveRow Is Nothing Then

            'Instancio la ventana para editar un Concepto:
            _frmActualPantalla = New frmConceptoAgregarEditarVisualizar(IBackgroundSkinBase.enModoPantalla.Editar, DirectCast(DirectCast(_grdConceptos.ActiveRow, Infragistics.Shared.SubObjectBase).Tag, ConceptoEntity))
            DirectCast(_frmActualPantalla, System.Windows.Forms.Form).Show(Me)

            _actualPantallaAccion = enActualPantallaAccion.Editar

            'Engancho el delegado que libera la ventana:
            AddHandler DirectCast(_frmActualPantalla, System.Windows.Forms.Form).FormClosed, AddressOf _FormClosed

            ' La ventana tiene la posibilidad de actualizar el colorSkin. Cambio el estado del PlugInPantallaAbierta a "true":
            Me._CDSEnviar(AlroVio.enCDS.cdsActPlugInPantallaAbierta, True, True)
        End If
    End Sub

    ''' <summary>
    ''' Decides between deleting, deactivating or refusing, based on how many apuntes and plantillas
    ''' reference the concept. The chosen path and the concept travel to FormClosedEliminarConcepto
    ''' through the message box's Tag and Tag2.
    ''' </summary>
    Private Sub ManejarConceptosEliminar()
        'TAG = ConceptoEntity.

        Dim bPuedeEliminar As Boolean
        Dim loConcepto As ConceptoEntity = Nothing
        Dim iNroApuntes As Integer
        Dim iNroPlantillas As Integer
        Dim sPreguntaEliminacion As String = String.Empty
        Dim sConceptoCombinado As String = String.Empty
        Dim bDesActivandoConcepto As Boolean = False

        bPuedeEliminar = True
        iNroApuntes = -1
        ' The counts start at -1 and are read back from the two arguments passed to
        ' CalcularNroApuntesYplanPorConcepto.
        iNroPlantillas = -1

        If Not _grdConceptos.ActiveRow Is Nothing Then

            loConcepto = DirectCast(DirectCast(_grdConceptos.ActiveRow, Infragistics.Shared.SubObjectBase).Tag, ConceptoEntity)
            ' The lookup key is "group: name". For example, group "Ventas" and name "Alquiler"
            ' give "Ventas: Alquiler".
            sConceptoCombinado = loConcepto.ConceptoGrupo.NombreConceptoGrupo & ": " & loConcepto.NombreConcepto

            'Pregunto dependencia del concepto apunte:
            SoporteConceptos.CalcularNroApuntesYplanPorConcepto(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, sConceptoCombinado, iNroApuntes, iNroPlantillas)

            ' Example: 3 apuntes, 0 plantillas, free text not allowed and the concept still active
            ' leads to question 27605 and bDesActivandoConcepto = True. If the concept is already
            ' inactive, bPuedeEliminar becomes False.
            If (iNroApuntes + iNroPlantillas) > 0 Then
                If SistemaPreferencias.EmpresaSeleccionada.ParametroConceptoPermiteLibreTexto Then
                    'No puedo eliminar o Borrar Logicamente porque LibreTexto=true
                    sPreguntaEliminacion = TomarTexto(27604)
                Else
                    If loConcepto.EsActivoConcepto Then
                        sPreguntaEliminacion = TomarTexto(27605)
                        bDesActivandoConcepto = True
                    Else
                        sPreguntaEliminacion = TomarTexto(27606)
                        bPuedeEliminar = False
                    End If
                End If
            Else
                ' With no references, the question joins texts 27603 and 27601 with a blank line,
                ' and a confirmed answer deletes the concept outright.
                sPreguntaEliminacion = TomarTexto(27603) &
                                       Environment.NewLine & Environment.NewLine &
                                       TomarTexto(27601)
            End If

            If bPuedeEliminar Then
                _frmActualPantalla = New frmMsgBox(TomarTexto(26205),
                                                   sPreguntaEliminacion,
                                                   frmMsgBox.enMsgBoxTipo.msgExclamacionOk_CancelOK,
                                                   frmMsgBox.enMsgBoxBotones.msgbotNoYes)
                ' The concept and the deactivate flag ride on the message box so that
                ' FormClosedEliminarConcepto can act on them after the user answers.
                _frmActualPantalla.Tag = loConcepto
                _frmActualPantalla.Tag2 = bDesActivandoConcepto

                DirectCast(_frmActualPantalla, System.Windows.Forms.Form).Show(Me)

                _actualPantallaAccion = enActualPantallaAccion.Eliminar

                'Engancho el delegado que libera la ventana:
                AddHandler DirectCast(_frmActualPantalla, System.Windows.Forms.Form).FormClosed, AddressOf _FormClosed
            Else

                ' An OK-only notice is shown instead of a question. Its action is Nada, so closing
                ' it changes nothing; it only disposes the window and broadcasts the close.
                _frmActualPantalla = New frmMsgBox(TomarTexto(26205),
                                                   sPreguntaEliminacion,
                                                   frmMsgBox.enMsgBoxTipo.msgObligatorioOK,
                                                   frmMsgBox.enMsgBoxBotones.msgbotOK)

                DirectCast(_frmActualPantalla, System.Windows.Forms.Form).Show(Me)

                _actualPantallaAccion = enActualPantallaAccion.Nada

                'Engancho el delegado que libera la ventana:
                AddHandler DirectCast(_frmActualPantalla, System.Windows.Forms.Form).FormClosed, AddressOf _FormClosed
            End If

            ' La ventana tiene la posibilidad de actualizar el colorSkin. Cambio el estado del PlugInPantallaAbierta a "True":
            Me._CDSEnviar(AlroVio.enCDS.cdsActPlugInPantallaAbierta, True, True)
        End If
    End Sub

    Private Sub ManejarConceptosVisualizar()

        'Tag = ConceptoEntity:

        If Not _grdConceptos.ActiveRow Is Nothing Then
            'Instancio la ventana para visualizar un Concepto:


            ' Instancio la ventana solicitada:
            _frmActualPantalla = New frmConceptoAgregarEditarVisualizar(IBackgroundSkinBase.enModoPantalla.Visualizar, DirectCast(DirectCast(_grdConceptos.ActiveRow, Infragistics.Shared.SubObjectBase).Tag, ConceptoEntity))
            DirectCast(_frmActualPantalla, System.Windows.Forms.Form).Show(Me)

            _actualPantallaAccion = enActualPantallaAccion.Visualizar

            'Engancho el delegado que libera la ventana:
            AddHandler DirectCast(_frmActualPantalla, System.Windows.Forms.Form).FormClosed, AddressOf _FormClosed

            ' La ventana tiene la posibilidad de actualizar el colorSkin. Cambio el estado del PlugInPantallaAbierta a "True":
            Me._CDSEnviar(AlroVio.enCDS.cdsActPlugInPantallaAbierta, True, True)
        End If
    End Sub

    Private Sub ManejarConceptoVisualizarLogs()

        'Tag = ConceptoEntity:

        If Not _grdConceptos.ActiveRow Is Nothing Then
            ' Instancio la ventana solicitada:
            _frmActualPantalla = New frmLogsVisualizar(enDBChangeLogArea.ConceptoEntity, DirectCast(DirectCast(_grdConceptos.ActiveRow, Infragistics.Shared.SubObjectBase).Tag, ConceptoEntity).Idconcepto, True)
            DirectCast(_frmActualPantalla, System.Windows.Forms.Form).Show(Me)

            _actualPantallaAccion = enActualPantallaAccion.VisualizarLogs

            'Engancho el delegado que libera la ventana:
            AddHandler DirectCast(_frmActualPantalla, System.Windows.Forms.Form).FormClosed, AddressOf _FormClosed

            ' La ventana tiene la posibilidad de actualizar el colorSkin. Cambio el estado del PlugInPantallaAbierta a "True":
            Me._CDSEnviar(AlroVio.enCDS.cdsActPlugInPantallaAbierta, True, True)
        End If

    End Sub

    ''' <summary>
    ''' Reads the button's new Checked state, reloads with True so the current concept stays active
    ''' if it is still listed, then relabels. A wait cursor is shown during the reload.
    ''' </summary>
    Private Sub ManejarConceptosMostrarActivos()
        Me.Cursor = Cursors.WaitCursor

        Try
            _bMostrarActivosChecked = DirectCast(Me.ToolBar.Toolbars(0).Tools(HER_ConceptosMostrarActivos), Infragistics.Win.UltraWinToolbars.StateButtonTool).Checked
            Me.ActualizarDataDelGridConceptos(True)
            Me.LlevarTexto()

        Catch ex As Exception
            ' The reload sets IsLoading to True before querying. If it throws, IsLoading would
            ' stay True and every tool refresh would return early, so the flag is cleared and the
            ' tools are recomputed here.
            Me.IsLoading = False
            Me.ActualizarHabilitacionYTooltipsParaHerramientas()
            Call AyudaPantalla.MostrarMensajeModal(Me, Me.HeaderName, TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, String.Empty, String.Empty, String.Empty)
        Finally
            ' The cursor is restored even when the reload fails. The error is shown, and the grid
            ' may keep its previous rows.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Runs when any child window opened by the Manejar* methods closes, and relies on
    ''' _frmActualPantalla still pointing at that window.
    ''' </summary>
    Private Sub _FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
        ' The handler is detached first so the closed form keeps no reference back to this
        ' control.
        RemoveHandler DirectCast(_frmActualPantalla, Form).FormClosed, AddressOf _FormClosed

        ' Both Agregar and Editar go to the same follow-up. Visualizar, VisualizarLogs and Nada
        ' have no follow-up.
        Select Case _actualPantallaAccion
            Case enActualPantallaAccion.Agregar
                Me.FormClosedAgregarEditarConcepto()
            Case enActualPantallaAccion.Editar
                Me.FormClosedAgregarEditarConcepto()
            Case enActualPantallaAccion.Eliminar
                Me.FormClosedEliminarConcepto()
        End Select

        ' Dispose comes after the follow-ups because they still read ResultadoDePantalla,
        ' Concepto, Tag and Tag2 from this window.
        _frmActualPantalla.Dispose()
        _frmActualPantalla = Nothing

        ' Agrego, Edito o elimino un Concepto. Cambio el estado del PlugInPantallaAbierta a "false":
        Me._CDSEnviar(AlroVio.enCDS.cdsActPlugInPantallaAbierta, False, True)
    End Sub

    ''' <summary>
    ''' Acts only when the window result is Aceptado. It reloads the grid, relabels it and
    ''' broadcasts cdsModConcepto and a cdsModLog for the concept area.
    ''' </summary>
    Private Sub FormClosedAgregarEditarConcepto()
        Dim loForm As frmConceptoAgregarEditarVisualizar = Nothing

        loForm = DirectCast(_frmActualPantalla, frmConceptoAgregarEditarVisualizar)

        'Estaba agregando un Concepto:
        If loForm.ResultadoDePantalla = enResultadoDePantalla.Aceptado Then
            If Not loForm.Concepto Is Nothing Then

                'Actualizo el Grid:
                Me.ActualizarDataDelGridConceptos(True, loForm.Concepto.Idconcepto)

            Else
                ' Without a returned concept, the grid reloads with the first row active.
                Me.ActualizarDataDelGridConceptos(False)
            End If

            'Actualizo los Textos:
            Call Me.LlevarTexto()

            'Envio mensaje CDS:
            Me._CDSEnviar(AlroVio.enCDS.cdsModConcepto, Nothing, False)

            'Envia mensaje CDS para actualizar el Log:
            Me._CDSEnviar(AlroVio.enCDS.cdsModLog, enDBChangeLogArea.ConceptoEntity, True)
        End If
    End Sub

    Private Sub FormClosedEliminarConcepto()
        Dim loConcepto As ConceptoEntity = Nothing
        Dim bDesactivando As Boolean = False
        Dim sExceptionMsj As String = String.Empty

        ' Only a Si answer acts; closing with any other result does nothing.
        If DirectCast(_frmActualPantalla, frmMsgBox).ResultadoDePantalla = enResultadoDePantalla.Si Then
            loConcepto = DirectCast(_frmActualPantalla.Tag, ConceptoEntity)
            bDesactivando = CBool(_frmActualPantalla.Tag2)

            Try
                ' The deactivate path sets EsActivoConcepto to False on the concept from the row
                ' tag and saves it through EditarConcepto; otherwise the concept is deleted with
                ' EliminarConcepto.
                If bDesactivando Then
                    loConcepto.EsActivoConcepto = False
                    Call SoporteConceptos.EditarConcepto(loConcepto)
                Else
                    Call SoporteConceptos.EliminarConcepto(loConcepto)
                End If

                ' The reload uses False, so the first row becomes active afterwards.
                Me.ActualizarDataDelGridConceptos(False)
                Me.LlevarTexto()

                'Envio mensaje CDS:
                Me._CDSEnviar(AlroVio.enCDS.cdsModConceptoTagsLimpiar, Nothing, True)

                'Envia mensaje CDS para actualizar el Log:
                Me._CDSEnviar(AlroVio.enCDS.cdsModLog, enDBChangeLogArea.ConceptoEntity, True)
            Catch ex As Exception
                ' On failure no reload and no CDS message are sent; the innermost exception
                ' message is shown in an error box.
                sExceptionMsj = Environment.NewLine & Environment.NewLine & TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)

                Call AyudaPantalla.MostrarMensajeModal(
                     Me,
                     TomarTexto(26205),
                     TomarTextoConArgs(27602, sExceptionMsj) & sExceptionMsj,
                     frmMsgBox.enMsgBoxTipo.msgErrorOK,
                     frmMsgBox.enMsgBoxBotones.msgbotOK,
                     String.Empty, String.Empty, String.Empty)
            End Try
        End If
    End Sub

    Private Sub _gridAfterRowActivate(ByVal sender As Object, ByVal e As EventArgs)
        ' Keeps the tool state in step with the row that is now active.
        Me.ActualizarHabilitacionYTooltipsParaHerramientas()
    End Sub

    Private Sub _gridKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        ' Keys are ignored while a child window is open, so a second window cannot replace the one
        ' held in _frmActualPantalla.
        If Not Me.PlugInPantallaAbierta Then
            ' Only plain keys count. Ctrl+Delete or Shift+Enter are ignored. Enter prefers edit
            ' and falls back to view, matching the F2 tool that is enabled.
            If e.Modifiers = Keys.None Then
                Select Case e.KeyCode
                    Case Keys.Enter
                        If Me.PermiteEditar Then
                            Me.ManejarConceptosEditar()
                        ElseIf Me.PermiteVisualizar Then
                            Me.ManejarConceptosVisualizar()
                        End If
                    Case Keys.Delete
                        If Me.PermiteEliminar Then
                            Me.ManejarConceptosEliminar()
                        End If
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' A double-click follows the same choice as Enter: edit if allowed, otherwise view.
    ''' </summary>
    Private Sub _gridDoubleClickRow(ByVal sender As Object, ByVal e As DoubleClickRowEventArgs)
        If Not Me.PlugInPantallaAbierta Then
            If Me.PermiteEditar Then
                Me.ManejarConceptosEditar()
            ElseIf Me.PermiteVisualizar Then
                Me.ManejarConceptosVisualizar()
            End If
        End If
    End Sub

#End Region

#Region "VENTANAS.Complementos"

    ''' <summary>
    ''' Binds a new, empty UltraDataSource and defines five string columns whose keys match the band
    ''' columns, so the bound data lands in the columns configured here. It also registers each
    ''' column with a new selector.
    ''' </summary>
    Private Sub InicializarGridColumnasConceptos()
        ' Inicialización el Grid de Conceptos:
        Dim loCD As UltraGridBand = _grdConceptos.DisplayLayout.Bands(0)
        Dim loUltraGridColumn As UltraGridColumn
        Dim loDS As Infragistics.Win.UltraWinDataSource.UltraDataSource

        ' IsLoading suppresses tool updates triggered by grid events while the layout is being
        ' built.
        Me.IsLoading = True

        _selectorColumnaConceptos.Clear()
        _selectorColumnaConceptos = New SelectorColumna(_grdConceptos)

        'Creo el DataSource del Grid:
        loDS = New Infragistics.Win.UltraWinDataSource.UltraDataSource()
        ' The data source must be bound before the Rows.Clear and Rows.Add calls in
        ' ActualizarDataDelGridConceptos, which cast DataSource to UltraDataSource.
        _grdConceptos.DataSource = loDS

        ' Wrapping both objects in BeginInit/EndInit applies all column definitions together at
        ' EndInit.
        CType(_grdConceptos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(loDS, System.ComponentModel.ISupportInitialize).BeginInit()

        Call loDS.Band.Columns.Add(COL_ConceptosNombre, GetType(String))
        Call loDS.Band.Columns.Add(COL_ConceptosGrupo, GetType(String))
        Call loDS.Band.Columns.Add(COL_ConceptosTipo, GetType(String))
        Call loDS.Band.Columns.Add(COL_ConceptosEsActivo, GetType(String))
        Call loDS.Band.Columns.Add(COL_ConceptosNotas, GetType(String))

        '- Columna Concepto.Nombre:
        loUltraGridColumn = New UltraGridColumn(COL_ConceptosNombre)
        loUltraGridColumn.Header.VisiblePosition = 0
        loUltraGridColumn.Header.Appearance.TextHAlign = HAlign.Left
        loUltraGridColumn.CellAppearance.TextHAlign = HAlign.Left
        loUltraGridColumn.Width = 100
        loUltraGridColumn.MinWidth = 20
        loCD.Columns.AddRange(New Object() {loUltraGridColumn})
        ' The selector entries are registered with an empty caption. LlevarTexto fills in the
        ' caption text later.
        Call _selectorColumnaConceptos.AddGridColumnToSelector(loUltraGridColumn.Key, "")
        'Defino la columna a usar para el nombre de la tab
        _grdConceptos.DisplayLayout.Bands(0).ScrollTipField = loUltraGridColumn.Key


        '- Columna Concepto.Grupo:
        loUltraGridColumn = New UltraGridColumn(COL_ConceptosGrupo)
        loUltraGridColumn.Header.VisiblePosition = 1
        loUltraGridColumn.Header.Appearance.TextHAlign = HAlign.Left
        loUltraGridColumn.CellAppearance.TextHAlign = HAlign.Left
        loUltraGridColumn.Width = 100
        loUltraGridColumn.MinWidth = 20
        loCD.Columns.AddRange(New Object() {loUltraGridColumn})
        Call _selectorColumnaConceptos.AddGridColumnToSelector(loUltraGridColumn.Key, "")

        '- Columna Concepto.TiposDeApunte:
        loUltraGridColumn = New UltraGridColumn(COL_ConceptosTipo)
        loUltraGridColumn.Header.VisiblePosition = 2
        loUltraGridColumn.Header.Appearance.TextHAlign = HAlign.Left
        loUltraGridColumn.CellAppearance.TextHAlign = HAlign.Left
        loUltraGridColumn.Width = 100
        loUltraGridColumn.MinWidth = 20
        loCD.Columns.AddRange(New Object() {loUltraGridColumn})
        Call _selectorColumnaConceptos.AddGridColumnToSelector(loUltraGridColumn.Key, "")

        '- Columna Concepto.EsActivo:
        loUltraGridColumn = New UltraGridColumn(COL_ConceptosEsActivo)
        loUltraGridColumn.Header.VisiblePosition = 3
        loUltraGridColumn.Header.Appearance.TextHAlign = HAlign.Left
        loUltraGridColumn.CellAppearance.TextHAlign = HAlign.Left
        ' The active column is narrower and capped at MaxWidth 100 because it holds only a short
        ' boolean text.
        loUltraGridColumn.Width = 50
        loUltraGridColumn.MaxWidth = 100
        loUltraGridColumn.MinWidth = 20
        loCD.Columns.AddRange(New Object() {loUltraGridColumn})
        Call _selectorColumnaConceptos.AddGridColumnToSelector(loUltraGridColumn.Key, "")

        '- Columna Concepto.NotasConcepto:
        loUltraGridColumn = New UltraGridColumn(COL_ConceptosNotas)
        loUltraGridColumn.Header.VisiblePosition = 4
        loUltraGridColumn.Header.Appearance.TextHAlign = HAlign.Left
        loUltraGridColumn.CellAppearance.TextHAlign = HAlign.Left
        loUltraGridColumn.Width = 100
        loUltraGridColumn.MinWidth = 20
        ' Notes start hidden; the column selector can show them again.
        loUltraGridColumn.Hidden = True
        loCD.Columns.AddRange(New Object() {loUltraGridColumn})
        Call _selectorColumnaConceptos.AddGridColumnToSelector(loUltraGridColumn.Key, "")

        CType(loDS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(_grdConceptos, System.ComponentModel.ISupportInitialize).EndInit()

        Me.IsLoading = False
    End Sub

    ''' <summary>
    ''' Reloads all concepts for the selected company and fills one row per concept. Each row keeps
    ''' its ConceptoEntity in the row tag and its ApunteTipo id list in the active cell's tag.
    ''' Afterwards it reapplies the sort, chooses the active row and refreshes the tools.
    ''' </summary>
    Private Sub ActualizarDataDelGridConceptos(ByVal bEvitarReseleccionarActivo As Boolean, Optional ByVal iActivoItemID As Integer = -1)
        Dim liConceptos As ConceptoCollection = Nothing
        Dim loConcepto As ConceptoEntity = Nothing
        Dim objRowGrid(4) As Object
        Dim loGridRow As UltraGridRow
        Dim ldSapuntetipoXtexto As Dictionary(Of Integer, String)
        Dim loEmpresa As EmpresaEntity = Nothing
        Dim loEmpresaSeleccionada As EmpresaSeleccionada = Nothing
        Dim liApuntesTipoXConcepto As List(Of Integer)
        Dim loGridRowActivo As Infragistics.Win.UltraWinGrid.UltraGridRow
        Dim loUsuarioConectado As UsuarioConectado = Nothing
        Dim loUsuario As UsuarioEntity = Nothing
        Dim loTypedView As ViewConceptoApunteTipoTypedView = Nothing
        Dim sSubObjApunteTipoLista As String = String.Empty
        Dim ldows As ViewConceptoApunteTipoRow
        Dim iApunteTipo As ApunteTipoEntity


        ' Actualización del Grid de Conceptos:

        Me.IsLoading = True

        ' An explicit id wins. Otherwise, with True, the current active concept's id is kept.
        ' Example: with concept 42 active, a call with True re-activates 42 if it is still loaded;
        ' a call with False leaves -1, and unless a concept has that id, the first row becomes
        ' active.
        If (bEvitarReseleccionarActivo) AndAlso (Not _grdConceptos.ActiveRow Is Nothing) AndAlso (iActivoItemID < 0) Then
            iActivoItemID = DirectCast(DirectCast(_grdConceptos.ActiveRow, Infragistics.Shared.SubObjectBase).Tag, ConceptoEntity).Idconcepto
        End If

        loEmpresaSeleccionada = SistemaPreferencias.EmpresaSeleccionada
        loEmpresa = SistemaPreferencias.EmpresaSeleccionada.Empresa

        loUsuarioConectado = SistemaPreferencias.UsuarioConectado
        loUsuario = SistemaPreferencias.UsuarioConectado.Usuario

        'Pre-cargo los tipos de Apuntes y su IdiomaID (si los hubiera):
        ldSapuntetipoXtexto = New Dictionary(Of Integer, String)
        ' Built the same way as in LlevarTexto, so each type cell gets the same bracketed text
        ' that a later relabel would produce.
        Dim lo_ColApunteTipo As ApunteTipoCollection = SoporteApunte.ObtenerApunteTipos()
        For Each iApunteTipo In lo_ColApunteTipo
            Select Case iApunteTipo.IdapunteTipo
                Case enDBApunteTipo.Avance
                    ldSapuntetipoXtexto.Add(iApunteTipo.IdapunteTipo, MitaVo.SoporteDeIdiomas.TomarTexto(10034))
                Case enDBApunteTipo.Retroceso
                    ldSapuntetipoXtexto.Add(iApunteTipo.IdapunteTipo, MitaVo.SoporteDeIdiomas.TomarTexto(10035))
                Case Else
                    ldSapuntetipoXtexto.Add(iApunteTipo.IdapunteTipo, MitaVo.SoporteDeIdiomas.TomarTexto(iApunteTipo.IdidiomaApunteTipo))
            End Select
        Next
        ' BeginUpdate stops grid repaints while rows are cleared and added; EndUpdate comes after
        ' the loop.
        Me._grdConceptos.BeginUpdate()

        'Limpio el Grid:
        CType(_grdConceptos.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Clear()

        ' The show-active state is passed as the second argument, so the list depends on the last
        ' read button state.
        liConceptos = SoporteConceptos.ObtenerConceptos(loEmpresa.Idempresa, _bMostrarActivosChecked)
        For Each loConcepto In liConceptos
            ' A blank name after trimming is shown as "-"; a non-blank name is shown trimmed.
            If loConcepto.NombreConcepto.Trim.Length = 0 Then
                objRowGrid(0) = "-"
            Else
                objRowGrid(0) = loConcepto.NombreConcepto.Trim
            End If

            ' A group id of 0 shows "-" without reading ConceptoGrupo; any other id reads the
            ' group's name.
            If loConcepto.IdconceptoGrupo = 0 Then
                objRowGrid(1) = "-"
            Else
                objRowGrid(1) = loConcepto.ConceptoGrupo.NombreConceptoGrupo
            End If

            'Recupero los ApuntesTipos de cada Concepto y los almaceno en una View
            loTypedView = SoporteConceptos.ObtenerViewConceptoApunteTipo(loConcepto.Idconcepto)

            'Precargo los tipos de Conceptos
            sSubObjApunteTipoLista = String.Empty
            ' Each concept gets its own new list, because the cell tag keeps a reference to it for
            ' LlevarTexto.
            liApuntesTipoXConcepto = New List(Of Integer)

            For Each ldows In loTypedView
                liApuntesTipoXConcepto.Add(ldows.IdapunteTipo)
                If sSubObjApunteTipoLista.Length = 0 Then
                    sSubObjApunteTipoLista = "[" & ldSapuntetipoXtexto(ldows.IdapunteTipo) & "]"
                Else
                    sSubObjApunteTipoLista &= ", [" & ldSapuntetipoXtexto(ldows.IdapunteTipo) & "]"
                End If
            Next
            ' A concept with no ApunteTipo rows shows "-" rather than an empty cell.
            If sSubObjApunteTipoLista.Length = 0 Then
                sSubObjApunteTipoLista = "-"
            End If
            objRowGrid(2) = sSubObjApunteTipoLista

            objRowGrid(3) = RalvoNia.AyudaGeneral.ObtenerBooleanComoString(loConcepto.EsActivoConcepto)

            If loConcepto.NotasConcepto.Trim.Length = 0 Then
                objRowGrid(4) = "-"
            Else
                objRowGrid(4) = loConcepto.NotasConcepto.Trim
            End If

            'Agrego los conceptos al Grid:
            CType(_grdConceptos.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Add(objRowGrid)
            ' Takes the last grid row as the one just added, so the tags are attached right after
            ' Rows.Add.
            loGridRow = _grdConceptos.Rows(_grdConceptos.Rows.Count - 1)
            DirectCast(loGridRow, Infragistics.Shared.SubObjectBase).Tag = loConcepto
            ' The id list is stored on the active cell, which is where LlevarTexto reads it back.
            DirectCast(loGridRow.Cells(COL_ConceptosEsActivo), Infragistics.Shared.SubObjectBase).Tag = liApuntesTipoXConcepto

            'Si corresponde, almaceno la fila activa:
            If loConcepto.Idconcepto = iActivoItemID Then
                ' Remembers the row whose Idconcepto equals the requested id. If several match,
                ' the last one wins.
                loGridRowActivo = loGridRow
            End If
        Next

        Me._grdConceptos.EndUpdate()

        'Ordeno por el ultimo Item ordenado:
        If _grdConceptos.DisplayLayout.Bands(0).SortedColumns.Count > 0 Then
            ' Resetting the first sorted column's indicator to None and back makes the grid sort
            ' the newly loaded rows again by the user's last sort.
            With _grdConceptos.DisplayLayout.Bands(0).SortedColumns(0)
                Dim sIndicator As SortIndicator = _grdConceptos.DisplayLayout.Bands(0).SortedColumns(0).SortIndicator
                .SortIndicator = SortIndicator.None
                .SortIndicator = sIndicator
            End With
        End If

        ' If the requested concept is not found, the first row becomes active. With no rows, no
        ' row is made active, and the row-based tools stay disabled.
        If Not loGridRowActivo Is Nothing Then
            _grdConceptos.ActiveRow = loGridRowActivo
        ElseIf _grdConceptos.Rows.Count > 0 Then
            _grdConceptos.ActiveRow = _grdConceptos.Rows(0)
        End If

        ' IsLoading is cleared before the tool refresh, because that refresh returns early while
        ' loading.
        Me.IsLoading = False
        Me.ActualizarHabilitacionYTooltipsParaHerramientas()
        Me.Invalidate()
    End Sub


#End Region

#End Region

#Region "DECLARACIONES.Supports"

    ''' <summary>
    ''' The follow-up keys for _actualPantallaAccion: Nada means a close needs no follow-up, and
    ''' _FormClosed acts only on Agregar, Editar and Eliminar.
    ''' </summary>
    Private Enum enActualPantallaAccion
        Nada = 0
        Agregar
        Editar
        Visualizar
        Eliminar
        VisualizarLogs
    End Enum

#End Region

End Class
