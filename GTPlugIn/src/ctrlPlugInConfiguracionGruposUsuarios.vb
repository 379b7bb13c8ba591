' Runs a plug-in panel that lists user groups in a grid and lets the user add, edit, view or
' delete them, or toggle whether deleted groups are listed, from toolbar tools, the Enter and
' Delete keys or a row double-click. ActualizarDataDelGridGruposUsuarios rebuilds every row from
' the data layer and stores each group's UsuarioGrupoEntity in the row's Tag, which the tool
' enablement logic and all action handlers read back. Only one child form is tracked at a time, in
' _frmActualPantalla together with _actualPantallaAccion: opening one broadcasts
' ActPlugInPantallaAbierta as True, and _FormClosed acts on the form's result, disposes it and
' broadcasts False. Messages from other screens (CDS) drive language changes, user login,
' permission and visual refresh and the license recheck. Add and Edit show an alert instead of the
' editor while the stored license check is failing.
Imports CysaTo
Imports CysaTo.CollectionClasses
Imports CysaTo.EntityClasses
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports GTAccesoCapaDatos.DatabaseSpecific
Imports GTAccesoCapaDatos.AdapterClasses
Imports CysaTo.DaoClasses
Imports CysaTo.RelationClasses

Imports GTAccesoCapaDatosSoporte
Imports RalvoNia
Imports DorraVik
Imports ElviLin
Imports AlroVio
Imports Infragistics.Win.UltraWinToolbars
Imports System.Windows.Forms
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinSchedule
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports Infragistics.Win.UltraWinDataSource
Imports MitaVo

Public Class ctrlPlugInConfiguracionGruposUsuarios
    Inherits ctrlPlugInBase

#Region " Herramientas "

    ''' <summary>
    ''' Tool keys are registered with the base class in InicializarHerramientas and matched again in
    ''' HerramientaActivada and in each enablement call, so a key has to stay identical in all those
    ''' places.
    ''' </summary>
    Private Const HER_GruposUsuariosAgregar As String = "btnGruposUsuariosAgregar"
    Private Const HER_GruposUsuariosEditar As String = "btnGruposUsuariosEditar"
    Private Const HER_GruposUsuariosEliminar As String = "btnGruposUsuariosEliminar"
    Private Const HER_GruposUsuariosMostrarEliminados As String = "btnGruposUsuariosMostrarEliminados"
    Private Const HER_GruposUsuariosVisualizar As String = "btnGruposUsuariosVisualizar"

#End Region

#Region " Controles "

    ''' <summary>
    ''' Created in InicializarGrids; everything that reads rows assumes this grid's band 0 was built
    ''' by InicializarGridColumnasGruposUsuarios.
    ''' </summary>
    Private _grdGruposUsuarios As UltraGrid = Nothing
    Private _selectorColumnaGruposUsuarios As SelectorColumna = Nothing

#End Region

#Region " Columnas "

    ''' <summary>
    ''' Column keys shared by the UltraDataSource band, the grid band, LlevarTexto and the column
    ''' selector; the data source adds them in this order, so arrDataRow slots 0 to 3 in
    ''' ActualizarDataDelGridGruposUsuarios must follow the same order.
    ''' </summary>
    Private Const COL_Nombre As String = "colNombre"
    Private Const COL_Notas As String = "colNotas"
    Private Const COL_Permisos As String = "colPermisos"
    Private Const COL_EsBorrado As String = "colEsBorrado"

#End Region


    Private _fondoDeControl As BackgroundSkinPlugIn = Nothing
    ''' <summary>
    ''' Starts False, so Add and Edit show the license alert until VerificarLicencia has run from
    ''' the user-connected or day/month messages.
    ''' </summary>
    Private _bLicenciaValida As Boolean = False

    ''' <summary>
    ''' Copy of the show-deleted state button; it is passed to the data layer to include deleted
    ''' groups, decides whether the EsBorrado column is visible and picks that tool's tooltip.
    ''' </summary>
    Private _bMostrarEliminadosChecked As Boolean = False

#Region " Pantallas "

    ''' <summary>
    ''' Records what the open child form was opened for, so _FormClosed knows which follow-up to
    ''' run; Nada (message boxes that need no follow-up) and Visualizar fall through its Select with
    ''' no action.
    ''' </summary>
    Private Enum enActualPantallaAccion
        Nada
        Agregar
        Editar
        Visualizar
        Eliminar
    End Enum
    ''' <summary>
    ''' The single open child form; each Manejar method overwrites it, and _FormClosed disposes it
    ''' and sets it back to Nothing.
    ''' </summary>
    Private _frmActualPantalla As Form = Nothing
    Private _actualPantallaAccion As enActualPantallaAccion = enActualPantallaAccion.Nada

#End Region


#Region " Inicializar "

    ''' <summary>
    ''' The order matters: the grid must exist before InicializarEventosDeControles attaches
    ''' handlers to it. No rows are loaded here; the first load comes from _CDS_ActUsuarioConectado.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.Dock = DockStyle.Fill
        InicializarHerramientas()
        InicializarFondoDeControl()
        InicializarTitulos()
        ' Comunicación entre formularios 
        InicializarCDS()
        ' Aspecto Visual
        InicializarGrids()
        InicializarControles()
        InicializarEventosDeControles()

        'Indicar que inicializo el formulario
        EsInicializar = True
    End Sub

    ''' <summary>
    ''' The keys go into the base class list so the shared toolbar code knows which tools belong to
    ''' this plug-in.
    ''' </summary>
    Private Sub InicializarHerramientas()
        _lsToolbarElementKey.Add(HER_GruposUsuariosAgregar)
        _lsToolbarElementKey.Add(HER_GruposUsuariosEditar)
        _lsToolbarElementKey.Add(HER_GruposUsuariosEliminar)
        _lsToolbarElementKey.Add(HER_GruposUsuariosMostrarEliminados)
        _lsToolbarElementKey.Add(HER_GruposUsuariosVisualizar)
    End Sub

    Private Sub InicializarFondoDeControl()
        _fondoDeControl = New BackgroundSkinPlugIn
        _fondoDeControl.BackgroundDefineBox(True, Me.Size, 0, -1, 0, -1)
        Me.ControlBackgroundPaint = _fondoDeControl
    End Sub

    Private Sub InicializarTitulos()
        Me.HeaderImageLarge = My.Resources.GruposUsuarios_48x48
        Me.HeaderImageSmall = My.Resources.GruposUsuarios_16x16
    End Sub

    ''' <summary>
    ''' Each message kind is tied to one handler; both the new-day and the new-month messages go to
    ''' _CDS_ActAL_ActDiaNuevo, so both only recheck the license.
    ''' </summary>
    Private Sub InicializarCDS()
        Me.AgregarCDS(enCDS.ActIdioma, New CDSEscribo(AddressOf _CDS_ActIdioma))
        Me.AgregarCDS(enCDS.ActUsuarioConectado, New CDSEscribo(AddressOf _CDS_ActUsuarioConectado))
        Me.AgregarCDS(enCDS.ActPlugInPantallaAbierta, New CDSEscribo(AddressOf _CDS_ActPlugInPantallaAbierta))
        Me.AgregarCDS(enCDS.ModUsuarioActPermisos, New CDSEscribo(AddressOf _CDS_ModUsuarioActPermisos))
        Me.AgregarCDS(enCDS.ModUsuarioActPresentacionVisual, New CDSEscribo(AddressOf _CDS_ModUsuarioActPresentacionVisual))

        Me.AgregarCDS(enCDS.ActAL_ActDiaNuevo, New CDSEscribo(AddressOf _CDS_ActAL_ActDiaNuevo))
        Me.AgregarCDS(enCDS.ActAL_ActMesNuevo, New CDSEscribo(AddressOf _CDS_ActAL_ActDiaNuevo))
    End Sub

    Private Sub InicializarGrids()
        ' The skin helper creates the grid and adds it to this control's Controls collection.
        _grdGruposUsuarios = DorraVik.GridSkinPlugIn.GridSkinNormal(Me.Controls, Me.Size, "grdGruposUsuarios", 0, 53, 0)
        ' This selector is replaced straight away by InicializarGridColumnasGruposUsuarios, which
        ' clears it and builds a new one.
        _selectorColumnaGruposUsuarios = New SelectorColumna(_grdGruposUsuarios)

        InicializarGridColumnasGruposUsuarios()
    End Sub

    Private Sub InicializarControles()

    End Sub

    Private Sub InicializarEventosDeControles()
        ' Activating a row recomputes tool enablement, because Edit, Delete and View depend on
        ' there being an active row and on its deleted flag.
        AddHandler _grdGruposUsuarios.AfterRowActivate, AddressOf Me._gridAfterRowActivate
        AddHandler _grdGruposUsuarios.KeyDown, AddressOf Me._gridAlarmasKeyDown
        AddHandler _grdGruposUsuarios.DoubleClickRow, AddressOf Me._gridDoubleClickRow
    End Sub

#End Region

#Region " Llevar Texto Estilo "

    ''' <summary>
    ''' Sets the header title, then captions and tooltips for the four columns from language text
    ''' ids. It then rewrites the EsBorrado cell of every existing row, because that cell holds a
    ''' language-dependent yes/no string made from the entity in the row's Tag. Only three columns
    ''' get selector texts, because EsBorrado is never added to the selector.
    ''' </summary>
    Private Sub LlevarTexto()
        '-->Primero el titulo de la pantalla
        Me.HeaderName = MitaVo.SoporteDeIdiomas.TomarTexto(4213)

        '-->Segundo las columnas del grilla
        Me._grdGruposUsuarios.DisplayLayout.Bands(0).Columns(COL_Nombre).Header.Caption = MitaVo.SoporteDeIdiomas.TomarTexto(12015)
        Me._grdGruposUsuarios.DisplayLayout.Bands(0).Columns(COL_Nombre).Header.ToolTipText = MitaVo.SoporteDeIdiomas.TomarTexto(39400)
        Me._grdGruposUsuarios.DisplayLayout.Bands(0).Columns(COL_Notas).Header.Caption = MitaVo.SoporteDeIdiomas.TomarTexto(12014)
        Me._grdGruposUsuarios.DisplayLayout.Bands(0).Columns(COL_Notas).Header.ToolTipText = MitaVo.SoporteDeIdiomas.TomarTexto(39401)
        Me._grdGruposUsuarios.DisplayLayout.Bands(0).Columns(COL_Permisos).Header.Caption = MitaVo.SoporteDeIdiomas.TomarTexto(38401)
        Me._grdGruposUsuarios.DisplayLayout.Bands(0).Columns(COL_Permisos).Header.ToolTipText = MitaVo.SoporteDeIdiomas.TomarTexto(39402)
        Me._grdGruposUsuarios.DisplayLayout.Bands(0).Columns(COL_EsBorrado).Header.Caption = MitaVo.SoporteDeIdiomas.TomarTexto(12000)
        Me._grdGruposUsuarios.DisplayLayout.Bands(0).Columns(COL_EsBorrado).Header.ToolTipText = MitaVo.SoporteDeIdiomas.TomarTexto(39403)

        'Su vamos a traducir los items del grid, entonces aqui iria la traduccion de campos
        Dim rowActual As UltraGridRow = Nothing
        Dim grupoActual As UsuarioGrupoEntity = Nothing
        For Each rowActual In Me._grdGruposUsuarios.Rows
            ' DirectCast requires every row's Tag to hold a UsuarioGrupoEntity, which
            ' ActualizarDataDelGridGruposUsuarios sets for each row it adds.
            grupoActual = DirectCast(rowActual.Tag, UsuarioGrupoEntity)
            rowActual.Cells(COL_EsBorrado).Value = AyudaGeneral.ObtenerBooleanComoString(grupoActual.EsBorradoUsuarioGrupo)

        Next

        Me._selectorColumnaGruposUsuarios.LlevatTexto(COL_Nombre, MitaVo.SoporteDeIdiomas.TomarTexto(12015))
        Me._selectorColumnaGruposUsuarios.LlevatTexto(COL_Notas, MitaVo.SoporteDeIdiomas.TomarTexto(12014))
        Me._selectorColumnaGruposUsuarios.LlevatTexto(COL_Permisos, MitaVo.SoporteDeIdiomas.TomarTexto(38401))
    End Sub

    ''' <summary>
    ''' Recomputes row height for the current visual settings, then repaints.
    ''' </summary>
    Private Sub LlevarEstiloTexto()
        GridSkinBase.LlevarGridAltura(Me._grdGruposUsuarios)
        
        Me.Invalidate()
    End Sub

#End Region

#Region " Comunicarse por CDS "

    Private Sub _CDS_ActIdioma(ByVal data As Object)
        Me.LlevarTexto()
    End Sub

    Private Sub _CDS_ActAL_ActDiaNuevo(ByVal data As Object)
        ' The stored result is what Add and Edit check before opening the editor.
        Me._bLicenciaValida = VerificarLicencia()
    End Sub

    ''' <summary>
    ''' On login change: recheck the license, reload the grid without keeping a selection (so the
    ''' first row becomes active), then translate and restyle, because LlevarTexto rewrites cells of
    ''' the rows just loaded.
    ''' </summary>
    Private Sub _CDS_ActUsuarioConectado(ByVal data As Object)
        Me._bLicenciaValida = VerificarLicencia()
        Me.ActualizarDataDelGridGruposUsuarios(False)
        Me.LlevarTexto()
        Me.LlevarEstiloTexto()
    End Sub

    Private Sub _CDS_ActPlugInPantallaAbierta(ByVal data As Object)
        ' data is the Boolean sent with ActPlugInPantallaAbierta; tools are recomputed so actions
        ' are blocked while any plug-in screen is open.
        Me.PlugInPantallaAbierta = CBool(data)
        Me.ActualizarHabilitacionYTooltipsParaHerramientas()
    End Sub

    Private Sub _CDS_ModUsuarioActPermisos(ByVal data As Object)
        Me.ActualizarHabilitacionYTooltipsParaHerramientas()
    End Sub

    Private Sub _CDS_ModUsuarioActPresentacionVisual(ByVal data As Object)
        Me.LlevarEstiloTexto()
    End Sub

#End Region

#Region " Actualizar Habilitacion y Tooltips de  Herramientas y Menúes "

    ''' <summary>
    ''' Exits while the control is hidden or IsLoading is set, so the grid rebuild does not
    ''' recompute once for every row it activates. It derives three facts (the grid has rows, a row
    ''' is active, the active row's group is deleted) and, for each tool, passes whether the tool is
    ''' shown, whether it is enabled, its tooltip, a tooltip explaining why it is disabled, and its
    ''' shortcut.
    ''' </summary>
    Protected Overrides Sub ActualizarHabilitacionYTooltipsParaHerramientas()
        Dim bValorHabilitado As Boolean = False
        Dim bValorPermiteAccionRealizar As Boolean = False
        Dim bValorEsBorrado As Boolean = False
        Dim bRowActivo As Boolean = False
        Dim bPermiteMostrarEliminados As Boolean = False
        Dim strTooltip As String = String.Empty
        Dim strTooltipDisable As String = String.Empty

        Dim ucUsuario As UsuarioConectado = Nothing

        ' Primero vemos si los controles que deberian estar visibles esta cargados o no, sino salimos.
        If Not Me.EsVisible Or Me.IsLoading Then Exit Sub
        ucUsuario = SistemaPreferencias.UsuarioConectado
        ' True as soon as the grid holds at least one row.
        bValorPermiteAccionRealizar = Me._grdGruposUsuarios.Rows.Count > 0
        bRowActivo = Not (Me._grdGruposUsuarios.ActiveRow Is Nothing)
        If bRowActivo Then
            bValorEsBorrado = DirectCast(Me._grdGruposUsuarios.ActiveRow.Tag, UsuarioGrupoEntity).EsBorradoUsuarioGrupo
        End If


        ' Add needs the Cambiar or Admin permission and is blocked only while a child screen is
        ' open.
        If ucUsuario.UsuarioTienePermisos(enDBUsuarioPermiso.AbmGrupoDeUsuarios_Cambiar) Or ucUsuario.UsuarioTienePermisos(enDBUsuarioPermiso.AppGrupoDeUsuarios_Admin) Then
            bValorHabilitado = True
            Me.PermiteAgregar = Not PlugInPantallaAbierta
            strTooltip = MitaVo.SoporteDeIdiomas.TomarTexto(38200)
            strTooltipDisable = String.Empty
            If PlugInPantallaAbierta Then
                strTooltipDisable = MitaVo.SoporteDeIdiomas.TomarTexto(14000)
            End If
        Else
            bValorHabilitado = False
            Me.PermiteAgregar = False
            strTooltip = String.Empty
            strTooltipDisable = String.Empty
        End If
        Me.ActualizarHabilitacionYTooltipsParaHerramientas(HER_GruposUsuariosAgregar, bValorHabilitado, Me.PermiteAgregar, _
                                                      strTooltip, strTooltipDisable, Shortcut.F3)

        ' Edit needs Cambiar. The ElseIf chain reports only the first failing reason, in this
        ' order: no rows, no active row, deleted group, open screen. Example: three rows, the
        ' active one deleted, no screen open gives PermiteEditar False and the deleted-record
        ' tooltip.
        If ucUsuario.UsuarioTienePermisos(enDBUsuarioPermiso.AbmGrupoDeUsuarios_Cambiar) Then
            bValorHabilitado = True
            Me.PermiteEditar = Not PlugInPantallaAbierta And bValorPermiteAccionRealizar And bRowActivo And Not bValorEsBorrado
            strTooltip = MitaVo.SoporteDeIdiomas.TomarTexto(38201)
            strTooltipDisable = String.Empty
            If Not bValorPermiteAccionRealizar Then
                strTooltipDisable = MitaVo.SoporteDeIdiomas.TomarTexto(14001)
            ElseIf Not bRowActivo Then
                strTooltipDisable = MitaVo.SoporteDeIdiomas.TomarTexto(14002)
            ElseIf bValorEsBorrado Then
                strTooltipDisable = MitaVo.SoporteDeIdiomas.TomarTextoConArgs(14003, MitaVo.SoporteDeIdiomas.TomarTexto(38206))
            ElseIf PlugInPantallaAbierta Then
                strTooltipDisable = MitaVo.SoporteDeIdiomas.TomarTexto(14000)
            End If
        Else
            bValorHabilitado = False
            Me.PermiteEditar = False
            strTooltip = String.Empty
            strTooltipDisable = String.Empty
        End If
        Me.ActualizarHabilitacionYTooltipsParaHerramientas(HER_GruposUsuariosEditar, bValorHabilitado, Me.PermiteEditar, _
                                                      strTooltip, strTooltipDisable, Shortcut.F2)

        ' Delete follows exactly the same conditions and tooltip order as Edit.
        If ucUsuario.UsuarioTienePermisos(enDBUsuarioPermiso.AbmGrupoDeUsuarios_Cambiar) Then
            bValorHabilitado = True
            Me.PermiteEliminar = Not PlugInPantallaAbierta And bValorPermiteAccionRealizar And bRowActivo And Not bValorEsBorrado
            strTooltip = MitaVo.SoporteDeIdiomas.TomarTexto(38202)
            strTooltipDisable = String.Empty
            If Not bValorPermiteAccionRealizar Then
                strTooltipDisable = MitaVo.SoporteDeIdiomas.TomarTexto(14001)
            ElseIf Not bRowActivo Then
                strTooltipDisable = MitaVo.SoporteDeIdiomas.TomarTexto(14002)
            ElseIf bValorEsBorrado Then
                strTooltipDisable = MitaVo.SoporteDeIdiomas.TomarTextoConArgs(14003, MitaVo.SoporteDeIdiomas.TomarTexto(38206))
            ElseIf PlugInPantallaAbierta Then
                strTooltipDisable = MitaVo.SoporteDeIdiomas.TomarTexto(14000)
            End If
        Else
            bValorHabilitado = False
            Me.PermiteEliminar = False
            strTooltip = String.Empty
            strTooltipDisable = String.Empty
        End If
        Me.ActualizarHabilitacionYTooltipsParaHerramientas(HER_GruposUsuariosEliminar, bValorHabilitado, Me.PermiteEliminar, _
                                                      strTooltip, strTooltipDisable, Shortcut.F4)

        ' View is shown only to users without Cambiar, so exactly one of Edit and View is shown
        ' and both can use F2; unlike Edit, a deleted group can still be viewed.
        If Not ucUsuario.UsuarioTienePermisos(enDBUsuarioPermiso.AbmGrupoDeUsuarios_Cambiar) Then
            bValorHabilitado = True
            Me.PermiteVisualizar = Not PlugInPantallaAbierta And bValorPermiteAccionRealizar And bRowActivo
            strTooltip = MitaVo.SoporteDeIdiomas.TomarTexto(38203)
            strTooltipDisable = String.Empty
            If Not bValorPermiteAccionRealizar Then
                strTooltipDisable = MitaVo.SoporteDeIdiomas.TomarTexto(14001)
            ElseIf Not bRowActivo Then
                strTooltipDisable = MitaVo.SoporteDeIdiomas.TomarTexto(14002)
            ElseIf PlugInPantallaAbierta Then
                strTooltipDisable = MitaVo.SoporteDeIdiomas.TomarTexto(14000)
            End If
        Else
            bValorHabilitado = False
            Me.PermiteVisualizar = False
            strTooltip = String.Empty
            strTooltipDisable = String.Empty
        End If
        Me.ActualizarHabilitacionYTooltipsParaHerramientas(HER_GruposUsuariosVisualizar, bValorHabilitado, Me.PermiteVisualizar, _
                                                      strTooltip, strTooltipDisable, Shortcut.F2)

        ' The show-deleted toggle needs Cambiar or Admin, is not blocked by an open screen, and
        ' its tooltip switches with the checked state.
        If ucUsuario.UsuarioTienePermisos(enDBUsuarioPermiso.AbmGrupoDeUsuarios_Cambiar) Or ucUsuario.UsuarioTienePermisos(enDBUsuarioPermiso.AppGrupoDeUsuarios_Admin) Then
            bValorHabilitado = True
            bPermiteMostrarEliminados = True
            strTooltipDisable = String.Empty
            If Me._bMostrarEliminadosChecked Then
                strTooltip = MitaVo.SoporteDeIdiomas.TomarTexto(38204)
            Else
                strTooltip = MitaVo.SoporteDeIdiomas.TomarTexto(38205)
            End If
        Else
            bValorHabilitado = False
            bPermiteMostrarEliminados = False
            strTooltip = String.Empty
            strTooltipDisable = String.Empty
        End If
        Me.ActualizarHabilitacionYTooltipsParaHerramientas(HER_GruposUsuariosMostrarEliminados, bValorHabilitado, bPermiteMostrarEliminados, _
                                                      strTooltip, strTooltipDisable, Shortcut.F12)
    End Sub

#End Region

#Region " Accion de los botones de herramienta "

    ''' <summary>
    ''' Dispatches a clicked tool by its key; unknown keys are ignored.
    ''' </summary>
    Protected Overrides Sub HerramientaActivada(ByVal strNombreDeHerramienta As String)
        Select Case strNombreDeHerramienta
            Case HER_GruposUsuariosAgregar
                Me.ManejarGruposUsuariosAgregar()
            Case HER_GruposUsuariosEditar
                Me.ManejarGruposUsuariosEditar()
            Case HER_GruposUsuariosEliminar
                Me.ManejarGruposUsuariosEliminar()
            Case HER_GruposUsuariosMostrarEliminados
                Me.ManejarGruposUsuariosMostrarEliminados()
            Case HER_GruposUsuariosVisualizar
                Me.ManejarGruposUsuariosVisualizar()
        End Select
    End Sub

#End Region

#Region " Manejar Grupos de Usuarios "

    ''' <summary>
    ''' With a failing license the alert is tracked with action Nada, so closing it only disposes
    ''' it; in both branches the close handler is attached and the open-screen broadcast is sent.
    ''' </summary>
    Private Sub ManejarGruposUsuariosAgregar()
        If Not Me._bLicenciaValida Then
            Me._frmActualPantalla = New frmMsgBox(MitaVo.SoporteDeIdiomas.TomarTexto(80200), _
                 MitaVo.SoporteDeIdiomas.TomarTexto(81615) + " " + MitaVo.SoporteDeIdiomas.TomarTexto(81620), _
                 frmMsgBox.enMsgBoxTipo.Alerta, frmMsgBox.enMsgBoxBotones.Nada)

            Me._frmActualPantalla.Show(Me)
            Me._actualPantallaAccion = enActualPantallaAccion.Nada
        Else
            Me._frmActualPantalla = New frmGrupoDeUsuarioAgregarEditarVisualizar(DorraVik.IBackgroundSkinBase.enModoPantalla.Agregar)

            Me._frmActualPantalla.Show(Me)
            Me._actualPantallaAccion = enActualPantallaAccion.Agregar
        End If

        ' Attached after Show; _FormClosed removes it again before using the form.
        AddHandler Me._frmActualPantalla.FormClosed, AddressOf Me._FormClosed

        ' Announces an open screen to every listener of ActPlugInPantallaAbierta, including the
        ' handler this control registered.
        Me._CDSEnviar(enCDS.ActPlugInPantallaAbierta, True, True)
    End Sub

    Private Sub ManejarGruposUsuariosEditar()
        ' Keys and double-clicks can arrive with no active row, so this guard keeps the Tag cast
        ' below from failing.
        If Me._grdGruposUsuarios.ActiveRow Is Nothing Then Exit Sub

        If Not Me._bLicenciaValida Then
            Me._frmActualPantalla = New frmMsgBox(MitaVo.SoporteDeIdiomas.TomarTexto(80200), _
                 MitaVo.SoporteDeIdiomas.TomarTexto(81615) + " " + MitaVo.SoporteDeIdiomas.TomarTexto(81621), _
                 frmMsgBox.enMsgBoxTipo.Alerta, frmMsgBox.enMsgBoxBotones.Nada)

            Me._frmActualPantalla.Show(Me)
            Me._actualPantallaAccion = enActualPantallaAccion.Nada
        Else
            ' The editor gets the entity from the active row's Tag and opens in Editar mode.
            Me._frmActualPantalla = New frmGrupoDeUsuarioAgregarEditarVisualizar( _
                    DorraVik.IBackgroundSkinBase.enModoPantalla.Editar, _
                     DirectCast(Me._grdGruposUsuarios.ActiveRow.Tag, UsuarioGrupoEntity))

            Me._frmActualPantalla.Show(Me)
            Me._actualPantallaAccion = enActualPantallaAccion.Editar
        End If

        AddHandler Me._frmActualPantalla.FormClosed, AddressOf Me._FormClosed

        Me._CDSEnviar(enCDS.ActPlugInPantallaAbierta, True, True)
    End Sub

    ''' <summary>
    ''' Works in two stages: the data layer first says whether the group can be removed; if not, an
    ''' information box with the returned reason is shown with action Nada. Otherwise a Yes/No
    ''' question is shown with action Eliminar, and the real delete happens only in
    ''' FormClosedEliminarGrupoDeUsuarios. bMensajeError stays True only when the question stage
    ''' should run. With no active row nothing is shown and no broadcast is sent.
    ''' </summary>
    Private Sub ManejarGruposUsuariosEliminar()
        Dim bMensajeError As Boolean = True
        Dim strMensaje As String
        Dim strGrupoUsuarioNombre As String
        Dim geGrupoUsuario As UsuarioGrupoEntity = Nothing
        Dim strInnerImpedimento As String = String.Empty
        strMensaje = String.Empty
        strGrupoUsuarioNombre = String.Empty

        bMensajeError = True
        Dim strTituloSinUsuarios As String = String.Empty

        If Not (Me._grdGruposUsuarios.ActiveRow Is Nothing) Then
            geGrupoUsuario = DirectCast(Me._grdGruposUsuarios.ActiveRow.Tag, UsuarioGrupoEntity)
            ' Hay que ver primero que no queden usuarios
            If Not SoporteGrupodeUsuarios.EsPosibleEliminarUsuarioGrupo(geGrupoUsuario, strInnerImpedimento) Then
                ' The reason is placed after two blank lines and ends with a period, then passed
                ' as the second argument of the message text.
                strTituloSinUsuarios = Environment.NewLine + Environment.NewLine + strInnerImpedimento + "."

                strMensaje = MitaVo.SoporteDeIdiomas.TomarTextoConArgs(39602, geGrupoUsuario.NombreUsuarioGrupo.Trim, strTituloSinUsuarios)

                Me._frmActualPantalla = New frmMsgBox(MitaVo.SoporteDeIdiomas.TomarTexto(38202), _
                    strMensaje, frmMsgBox.enMsgBoxTipo.Informacion, frmMsgBox.enMsgBoxBotones.Nada)

                Me._frmActualPantalla.Show(Me)
                Me._actualPantallaAccion = enActualPantallaAccion.Nada

                bMensajeError = False
            End If

            If bMensajeError Then

                strMensaje = MitaVo.SoporteDeIdiomas.TomarTextoConArgs(39603, geGrupoUsuario.NombreUsuarioGrupo.Trim)

                Me._frmActualPantalla = New frmMsgBox(MitaVo.SoporteDeIdiomas.TomarTexto(38202), _
                    strMensaje, frmMsgBox.enMsgBoxTipo.Pregunta, frmMsgBox.enMsgBoxBotones.SiNo)

                ' The entity rides on the question form's Tag, so the close handler deletes the
                ' group that was asked about even if the grid's active row changes meanwhile.
                Me._frmActualPantalla.Tag = geGrupoUsuario
                Me._frmActualPantalla.Show(Me)
                Me._actualPantallaAccion = enActualPantallaAccion.Eliminar
            End If

            AddHandler Me._frmActualPantalla.FormClosed, AddressOf Me._FormClosed
            Me._CDSEnviar(enCDS.ActPlugInPantallaAbierta, True, True)
        End If
    End Sub

    Private Sub ManejarGruposUsuariosMostrarEliminados()
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        Try
            ' Reads the button's checked state, which the toolbar has already toggled by the time
            ' this runs.
            Me._bMostrarEliminadosChecked = DirectCast(Me.ToolBar.Toolbars(0).Tools(HER_GruposUsuariosMostrarEliminados), StateButtonTool).Checked

            ' Reloads while keeping the current group selected, then shows the EsBorrado column
            ' only when deleted groups are listed.
            Me.ActualizarDataDelGridGruposUsuarios(True)
            Me._grdGruposUsuarios.DisplayLayout.Bands(0).Columns(COL_EsBorrado).Hidden = Not Me._bMostrarEliminadosChecked

        Catch ex As Exception
            ' A failed reload can leave IsLoading True, which would block every later enablement
            ' pass, so it is reset before tools are recomputed and the innermost error message is
            ' shown.
            Me.IsLoading = False
            Me.ActualizarHabilitacionYTooltipsParaHerramientas()
            AyudaPantalla.MostrarMensajeModal(Me, _
                Me.HeaderName, _
                TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex), _
                frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.Nada, "", "", "")

        Finally
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' View has no license check and needs only an active row.
    ''' </summary>
    Private Sub ManejarGruposUsuariosVisualizar()
        If Me._grdGruposUsuarios.ActiveRow Is Nothing Then Exit Sub

        Me._frmActualPantalla = New frmGrupoDeUsuarioAgregarEditarVisualizar( _
                    DorraVik.IBackgroundSkinBase.enModoPantalla.Visualizar, _
                     DirectCast(Me._grdGruposUsuarios.ActiveRow.Tag, UsuarioGrupoEntity))

        Me._frmActualPantalla.Show(Me)
        Me._actualPantallaAccion = enActualPantallaAccion.Visualizar

        AddHandler Me._frmActualPantalla.FormClosed, AddressOf Me._FormClosed
        Me._CDSEnviar(enCDS.ActPlugInPantallaAbierta, True, True)
    End Sub

#End Region

#Region " Form Cerrado "

    ''' <summary>
    ''' Removes the handler first, runs the follow-up matching _actualPantallaAccion, and only then
    ''' disposes the form, because the follow-ups read ResultadoDePantalla and Tag from it. The
    ''' closing broadcast of False re-enables the tools.
    ''' </summary>
    Private Sub _FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
        RemoveHandler Me._frmActualPantalla.FormClosed, AddressOf Me._FormClosed

        Select Case Me._actualPantallaAccion
            Case enActualPantallaAccion.Agregar
                Me.FormClosedAgregarEditarGrupoDeUsuarios()

            Case enActualPantallaAccion.Editar
                Me.FormClosedAgregarEditarGrupoDeUsuarios()

            Case enActualPantallaAccion.Eliminar
                Me.FormClosedEliminarGrupoDeUsuarios()
        End Select

        Me._frmActualPantalla.Dispose()
        Me._frmActualPantalla = Nothing

        Me._CDSEnviar(enCDS.ActPlugInPantallaAbierta, False, True)
    End Sub

    ''' <summary>
    ''' Only the confirm button triggers a reload. If the editor returns a group, the grid is
    ''' reloaded and that group is made active by id (for example, a new group with id 7 becomes the
    ''' active row); otherwise the reload activates the first row.
    ''' </summary>
    Private Sub FormClosedAgregarEditarGrupoDeUsuarios()
        Dim frmActualPantalla As frmGrupoDeUsuarioAgregarEditarVisualizar = Nothing

        frmActualPantalla = DirectCast(Me._frmActualPantalla, frmGrupoDeUsuarioAgregarEditarVisualizar)

        If frmActualPantalla.ResultadoDePantalla = enResultadoDePantalla.ClickBotonConfirmar Then
            ' Entonces actualizamos
            If Not frmActualPantalla.GrupoDeUsuario Is Nothing Then
                Me.ActualizarDataDelGridGruposUsuarios(True, frmActualPantalla.GrupoDeUsuario.IdusuarioGrupo)
            Else
                Me.ActualizarDataDelGridGruposUsuarios(False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes only when the user answered Yes; on success the grid is reloaded with the first row
    ''' active, and on failure the innermost exception message is shown inside the delete error
    ''' text.
    ''' </summary>
    Private Sub FormClosedEliminarGrupoDeUsuarios()
        Dim geGrupoUsuario As UsuarioGrupoEntity = Nothing
        Dim strMensajeInner As String

        strMensajeInner = String.Empty
        If CType(Me._frmActualPantalla, IPantallaStandard).ResultadoDePantalla = enResultadoDePantalla.ClickBotonSi Then
            geGrupoUsuario = DirectCast(Me._frmActualPantalla.Tag, UsuarioGrupoEntity)

            Try
                SoporteGrupodeUsuarios.EliminarUsuarioGrupo(geGrupoUsuario)

                Me.ActualizarDataDelGridGruposUsuarios(False)
            Catch ex As Exception
                strMensajeInner = Environment.NewLine + Environment.NewLine + TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)

                AyudaPantalla.MostrarMensajeModal(Me, _
                    MitaVo.SoporteDeIdiomas.TomarTexto(38202), _
                    MitaVo.SoporteDeIdiomas.TomarTextoConArgs(39600, strMensajeInner), _
                    frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.Nada, "", "", "")
            End Try
        End If
    End Sub

#End Region

#Region " Acciones sobre el grid "

    Private Sub _gridAfterRowActivate(ByVal sender As Object, ByVal e As EventArgs)
        Me.ActualizarHabilitacionYTooltipsParaHerramientas()
    End Sub


    ''' <summary>
    ''' Ignored while a screen is open or when any modifier key is held. Enter prefers Edit and
    ''' falls back to View; Delete runs only when PermiteEliminar is set. These flags come from the
    ''' last enablement pass, so keys follow the same rules as the toolbar.
    ''' </summary>
    Private Sub _gridAlarmasKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        If Me.PlugInPantallaAbierta Then Exit Sub
        If e.Modifiers <> Keys.None Then Exit Sub
        Select Case e.KeyCode
            Case Keys.Enter
                If Me.PermiteEditar Then
                    Me.ManejarGruposUsuariosEditar()
                ElseIf Me.PermiteVisualizar Then
                    Me.ManejarGruposUsuariosVisualizar()
                End If
            Case Keys.Delete
                If Me.PermiteEliminar Then
                    Me.ManejarGruposUsuariosEliminar()
                End If
            Case Else
                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' Follows the same Edit-then-View choice as the Enter key.
    ''' </summary>
    Private Sub _gridDoubleClickRow(ByVal sender As Object, ByVal e As DoubleClickRowEventArgs)
        If Me.PlugInPantallaAbierta Then Exit Sub
        If Me.PermiteEditar Then
            Me.ManejarGruposUsuariosEditar()
        ElseIf Me.PermiteVisualizar Then
            Me.ManejarGruposUsuariosVisualizar()
        End If
    End Sub

#End Region

#Region " Grupos de Usuarios "

    ''' <summary>
    ''' Builds an unbound UltraDataSource with four string columns, then grid columns with the same
    ''' keys, positions and widths, inside BeginInit/EndInit so the grid applies them as one batch.
    ''' IsLoading is held True meanwhile so enablement is not recomputed. Permisos starts hidden but
    ''' is in the selector so the user can show it; EsBorrado is hidden, kept out of the selector
    ''' and shown only through the show-deleted tool.
    ''' </summary>
    Private Sub InicializarGridColumnasGruposUsuarios()
        Dim band As UltraGridBand = Me._grdGruposUsuarios.DisplayLayout.Bands(0)

        Me.IsLoading = True

         ' The old selector is cleared before a new one is built over the same grid.
         Me._selectorColumnaGruposUsuarios.Clear()
        Me._selectorColumnaGruposUsuarios = New SelectorColumna(Me._grdGruposUsuarios)

        Dim datasource As New Infragistics.Win.UltraWinDataSource.UltraDataSource()
        Me._grdGruposUsuarios.DataSource = datasource

        CType(Me._grdGruposUsuarios, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(datasource, System.ComponentModel.ISupportInitialize).BeginInit()
        datasource.Band.Columns.Add(COL_Nombre, GetType(String))
        datasource.Band.Columns.Add(COL_Notas, GetType(String))
        datasource.Band.Columns.Add(COL_Permisos, GetType(String))
        datasource.Band.Columns.Add(COL_EsBorrado, GetType(String))

        Dim col As UltraGridColumn = Nothing

        col = New UltraGridColumn(COL_Nombre)
        col.Header.VisiblePosition = 0
        col.Width = 75
        col.MinWidth = 20
        band.Columns.AddRange(New UltraGridColumn() {col})
        Me._selectorColumnaGruposUsuarios.AddGridColumnToSelector(col.Key, String.Empty)

        ' The name column is used as the scroll tip.
        Me._grdGruposUsuarios.DisplayLayout.Bands(0).ScrollTipField = col.Key

        col = New UltraGridColumn(COL_Notas)
        col.Header.VisiblePosition = 1
        col.Width = 200
        col.MinWidth = 20
        band.Columns.AddRange(New UltraGridColumn() {col})
        Me._selectorColumnaGruposUsuarios.AddGridColumnToSelector(col.Key, String.Empty)

        col = New UltraGridColumn(COL_Permisos)
        col.Header.VisiblePosition = 2
        col.Width = 100
        col.MinWidth = 20
        col.Hidden = True
        band.Columns.AddRange(New UltraGridColumn() {col})
        Me._selectorColumnaGruposUsuarios.AddGridColumnToSelector(col.Key, String.Empty)


        col = New UltraGridColumn(COL_EsBorrado)
        col.Header.VisiblePosition = 3
        col.Width = 70
        ' Equal minimum and maximum widths fix this column at 70.
        col.MaxWidth = 70
        col.MinWidth = 70
        col.Hidden = True
        band.Columns.AddRange(New UltraGridColumn() {col})

        CType(datasource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._grdGruposUsuarios, System.ComponentModel.ISupportInitialize).EndInit()

        Me.IsLoading = False
    End Sub

    ''' <summary>
    ''' Reloads every row. bEvitarReseleccionarActivo True means keep the current selection. The
    ''' group to reactivate is the explicit iActivoItemID, or, when that is negative and a row is
    ''' active, the active row's id. Example: row with id 12 active, called with True and the
    ''' default -1: the id becomes 12 and that row is active again after the reload. If no row
    ''' matches, the first row is activated.
    ''' </summary>
    Private Sub ActualizarDataDelGridGruposUsuarios(ByVal bEvitarReseleccionarActivo As Boolean, Optional ByVal iActivoItemID As Integer = -1)
        Dim coGruposUsuarios As UsuarioGrupoCollection = Nothing
        Dim seEmpresaSeleccionada As EmpresaSeleccionada = Nothing
        Dim geEmpresa As EmpresaEntity = Nothing
        Dim ucUsuarioConectado As UsuarioConectado = Nothing
        Dim geUsuarioConectado As UsuarioEntity = Nothing
        Dim geGrupoUsuario As UsuarioGrupoEntity = Nothing
        Dim strPermisosGrupoUsuario As String = Nothing
        Dim arrDataRow(3) As Object
        Dim actRowActivo As UltraGridRow = Nothing
        Dim actRowActivar As UltraGridRow = Nothing
        ' Keeps the enablement pass from running for each row change during the rebuild.
        Me.IsLoading = True

        If bEvitarReseleccionarActivo AndAlso Not Me._grdGruposUsuarios.ActiveRow Is Nothing And iActivoItemID < 0 Then
            iActivoItemID = DirectCast(Me._grdGruposUsuarios.ActiveRow.Tag, UsuarioGrupoEntity).IdusuarioGrupo
        End If

        seEmpresaSeleccionada = SistemaPreferencias.EmpresaSeleccionada
        geEmpresa = SistemaPreferencias.EmpresaSeleccionada.Empresa
        ucUsuarioConectado = SistemaPreferencias.UsuarioConectado
        geUsuarioConectado = SistemaPreferencias.UsuarioConectado.Usuario

        ' Deleted groups are included only while the show-deleted button is checked.
        coGruposUsuarios = SoporteGrupodeUsuarios.ObtenerUsuarioGrupos(Me._bMostrarEliminadosChecked)

        Me._grdGruposUsuarios.BeginUpdate()

        ' All existing rows are dropped; rows are never updated in place.
        DirectCast(Me._grdGruposUsuarios.DataSource, UltraDataSource).Rows.Clear()

        For Each geGrupoUsuario In coGruposUsuarios
            ' A null or empty name is shown as "-", and notes are handled the same way below.
            If geGrupoUsuario.TestCurrentFieldValueForNull(UsuarioGrupoFieldIndex.NombreUsuarioGrupo) Or geGrupoUsuario.NombreUsuarioGrupo.Length = 0 Then
                arrDataRow(0) = "-"
            Else
                arrDataRow(0) = geGrupoUsuario.NombreUsuarioGrupo
            End If

            If geGrupoUsuario.TestCurrentFieldValueForNull(UsuarioGrupoFieldIndex.NotasUsuarioGrupo) Or geGrupoUsuario.NotasUsuarioGrupo.Length = 0 Then
                arrDataRow(1) = "-"
            Else
                arrDataRow(1) = geGrupoUsuario.NotasUsuarioGrupo
            End If

            ' Permissions are turned into display text with one data-layer call per group.
            arrDataRow(2) = SoporteGrupodeUsuarios.ObtenerUsuarioGrupoPermisosComoString(geGrupoUsuario.IdusuarioGrupo)

            arrDataRow(3) = AyudaGeneral.ObtenerBooleanComoString(geGrupoUsuario.EsBorradoUsuarioGrupo)

            DirectCast(Me._grdGruposUsuarios.DataSource, UltraDataSource).Rows.Add(arrDataRow)
            ' The grid's last row is taken as the one just added, and the entity is stored in its
            ' Tag for every later handler.
            actRowActivo = Me._grdGruposUsuarios.Rows(Me._grdGruposUsuarios.Rows.Count - 1)
            actRowActivo.Tag = geGrupoUsuario

            If geGrupoUsuario.IdusuarioGrupo = iActivoItemID Then
                actRowActivar = actRowActivo
            End If
        Next
        Me._grdGruposUsuarios.EndUpdate()

        ' Setting the first sorted column's indicator to None and back forces the grid to re-sort
        ' the new rows in the user's chosen order.
        If Me._grdGruposUsuarios.DisplayLayout.Bands(0).SortedColumns.Count > 0 Then
            Dim col As UltraGridColumn = Me._grdGruposUsuarios.DisplayLayout.Bands(0).SortedColumns(0)
            Dim orderByActual As SortIndicator = Me._grdGruposUsuarios.DisplayLayout.Bands(0).SortedColumns(0).SortIndicator

            col.SortIndicator = SortIndicator.None
            col.SortIndicator = orderByActual
        End If

        If Not actRowActivar Is Nothing Then
            Me._grdGruposUsuarios.ActiveRow = actRowActivar
        ElseIf Me._grdGruposUsuarios.Rows.Count > 0 Then
            Me._grdGruposUsuarios.ActiveRow = Me._grdGruposUsuarios.Rows(0)
        End If

        ' Cleared before the enablement pass, which would otherwise exit at once.
        Me.IsLoading = False
        Me.ActualizarHabilitacionYTooltipsParaHerramientas()

        Me.Invalidate()
    End Sub


#End Region


    ''' <summary>
    ''' Returns False when the stored value read from system entry 5 is empty, or when the key from
    ''' entry 4 is empty. Otherwise Lccre.DcrCV receives the stored value and dtFecha, Lccre.EcrCV
    ''' builds strCodificado from the key, SistemaPreferencias.FX and dtFecha, and the result is
    ''' True only when strCodificado equals the stored value.
    ''' </summary>
    Private Function VerificarLicencia() As Boolean
        Dim bResultado As Boolean = True
        Dim strFX As String = String.Empty
        Dim strClave As String = String.Empty

        Dim dtFecha As DateTime
        Dim strFechaCodificada As String = String.Empty
        Dim strCodificado As String = String.Empty


        dtFecha = Nothing

        strFechaCodificada = Me.ObtenerValorInfoSistema(5)
        strClave = Me.ObtenerValorInfoSistema(4)

        If strFechaCodificada.Length > 0 Then
            If strFechaCodificada.Length = 0 Or strClave.Length = 0 Then
                bResultado = False
            Else
                strFX = SistemaPreferencias.FX

                Lccre.DcrCV(strFechaCodificada, dtFecha)
                Lccre.EcrCV(strClave, strFX, dtFecha, strCodificado)
                If strCodificado <> strFechaCodificada Then
                    bResultado = False
                Else
                    bResultado = True
                End If
            End If
        Else
            bResultado = False
        End If

        Return bResultado
    End Function

    ''' <summary>
    ''' Fetches the InfoSistema rows whose IdinfoSistema equals the argument and returns the value
    ''' only when exactly one row matched. A missing or repeated entry gives an empty string, which
    ''' makes VerificarLicencia return False.
    ''' </summary>
    Private Function ObtenerValorInfoSistema(ByVal iIdInfoSistema As Integer) As String
        Dim pePredicado As IPredicateExpression = Nothing
        Dim coInfoSistema As InfoSistemaCollection = Nothing

        pePredicado = Nothing

        pePredicado = New PredicateExpression()

        pePredicado.Add(New FieldCompareValuePredicate( _
                   InfoSistemaFields.IdinfoSistema, _
                   ComparisonOperator.Equal, _
                   iIdInfoSistema))
        coInfoSistema = New InfoSistemaCollection()

        coInfoSistema.GetMulti(pePredicado)

        If coInfoSistema.Count = 1 Then
            Return coInfoSistema(0).ValorInfoSistema
        Else
            Return String.Empty
        End If
    End Function
End Class
