' Lets a user browse and maintain the user-defined fields of five areas: clients, company, bank
' entities, cash entities and suppliers. The area is chosen in a combo box, and its fields are
' shown in one grid whose rows carry the area's entity in their Tag. The constructor builds the
' toolbar keys, background, grid and combo, then sets EsInicializar so that later combo changes
' reload the grid through ActualizarDataDelGridCampisUsuarios, which in turn refreshes the toolbar
' state. Toolbar clicks, Enter, Delete and double-click open one secondary form at a time, held in
' _frmActualPantalla with the action in _actualPantallaAccion. _FormClosed reads both of these,
' together with the current area, to reload data, write change logs and send CDS messages.
' Permissions, a limit of 15 fields per area and the base's "screen already open" flag decide
' which tools are enabled and what their tooltips say.
Imports TelsaTra
Imports CysaTo
Imports GTAccesoCapaDatos.DatabaseSpecific
Imports CysaTo.FactoryClasses
Imports CysaTo.HelperClasses
Imports CysaTo.RelationClasses
Imports CysaTo.EntityClasses
Imports CysaTo.CollectionClasses
Imports GTAccesoCapaDatosSoporte
Imports GTAyudaDeIconos
Imports RalvoNia
Imports DorraVik
Imports MimeNix
Imports ElviLin
Imports AlroVio

''' <summary>
''' Builds on ctrlPlugInBase for toolbar registration, CDS subscriptions, grid watching and the
''' PermiteAgregar, PermiteEditar, PermiteEliminar, PermiteVisualizarLogs and PlugInPantallaAbierta
''' flags, which the handlers below both write and read.
''' </summary>
Public Class ctrlPlugInConfiguracionCamposDeUsuarios
    Inherits ctrlPlugInBase

#Region "Inicializar"
    ''' <summary>
    ''' The order of the Inicializar calls matters. The background must exist before
    ''' InicializarControlesPosiciones attaches the combo title to it, and the grid must exist
    ''' before InicializarEventosDeControles adds its handlers. EsInicializar is set last so that
    ''' the selection made in InicializarAreas cannot start a data load. Nothing here fills the
    ''' grid; rows arrive later through ActualizarDataDelGridCampisUsuarios, called from the CDS
    ''' handlers, the combo handler, the show-deleted tool and the close handlers.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        Me.InitializeComponent()
        Me.Dock = DockStyle.Fill

        Call Me.InicializarHerramientas()
        Call Me.InicializarFondo()
        Call Me.InicializarTitulos()
        Call Me.InicializarCDS()
        Call Me.InicializarGrids()
        Call Me.InicializarControles()
        Call Me.InicializarEventosDeControles()

        ' Until this is True, _cboAreaOnSelectedItemChanged ignores every combo change.
        Me.EsInicializar = True
    End Sub
    ''' <summary>
    ''' Registers the five tool keys this plug-in owns. The same constants are used by
    ''' ActualizarHabilitacionYTooltipsParaHerramientas, by HerramientaActivada and by the Checked
    ''' lookup in ManejarCamposDeUsuariosMostrarEliminados, so a key added here needs a matching
    ''' case in each of them.
    ''' </summary>
    Private Sub InicializarHerramientas()
        Me._lsToolbarElementKey.Add(HER_CamposDeUsuariosAgregar)
        Me._lsToolbarElementKey.Add(HER_CamposDeUsuariosEditar)
        Me._lsToolbarElementKey.Add(HER_CamposDeUsuariosEliminar)
        Me._lsToolbarElementKey.Add(HER_CamposDeUsuariosMostrarEliminados)
        Me._lsToolbarElementKey.Add(HER_CamposDeUsuarioVisualizarLogs)
    End Sub
    ''' <summary>
    ''' Defines two background boxes from fixed numbers. LlevarEstiloTexto later clears them and
    ''' redefines them from font metrics as iTop and 17 + iTop. With a title font size of 10 and a
    ''' field height of 22, those formulas give the same 86 and 103 used here.
    ''' </summary>
    Private Sub InicializarFondo()
        Me._fondoDeControl = New BackgroundSkinPlugIn
        Me._fondoDeControl.BackgroundDefineBox(True, Me.Size, 0, 86, 0, -1)
        Me._fondoDeControl.BackgroundDefineBox(True, Me.Size, 103, -1, 0, -1)
        MyBase.ControlBackgroundPaint = Me._fondoDeControl
    End Sub
    Private Sub InicializarTitulos()
        MyBase.HeaderImageLarge = My.Resources.CamposDeUsarios_48x48
        MyBase.HeaderImageSmall = My.Resources.CamposDeUsarios_16x16
    End Sub
    ''' <summary>
    ''' Subscribes one handler per CDS message. The connected-user change and the company update
    ''' share a single handler, so both reload the grid for the now current company and user, then
    ''' re-apply texts and layout.
    ''' </summary>
    Private Sub InicializarCDS()
        MyBase.AgregarCDS(AlroVio.enCDS.ModIdiomaActualizar, New ctrlPlugInBase.CDSEscribo(AddressOf Me._CDS_ActIdioma))
        MyBase.AgregarCDS(AlroVio.enCDS.UsuarioConectadoActualizar, New ctrlPlugInBase.CDSEscribo(AddressOf Me._CDS_ActUsuarioConectado_ActEmpresaCambiar))
        MyBase.AgregarCDS(AlroVio.enCDS.ModEmpresaActualizar, New ctrlPlugInBase.CDSEscribo(AddressOf Me._CDS_ActUsuarioConectado_ActEmpresaCambiar))
        MyBase.AgregarCDS(AlroVio.enCDS.PlugInPantallaAbiertaActualizar, New ctrlPlugInBase.CDSEscribo(AddressOf Me._CDS_ActPlugInPantallaAbierta))
        MyBase.AgregarCDS(AlroVio.enCDS.ModEmpresaAct, New ctrlPlugInBase.CDSEscribo(AddressOf Me._CDS_ModEmpresaAct))
        MyBase.AgregarCDS(AlroVio.enCDS.ModUsuarioActPermisos, New ctrlPlugInBase.CDSEscribo(AddressOf Me._CDS_ModUsuarioActPermisos))
        MyBase.AgregarCDS(AlroVio.enCDS.ModUsuarioActPresentacionVisual, New ctrlPlugInBase.CDSEscribo(AddressOf Me._CDS_ModUsuarioActPresentacionVisual))
    End Sub
    ''' <summary>
    ''' GridSkinNormal receives the control collection, the size and a top of 156, which is the grid
    ''' top that LlevarEstiloTexto computes as 70 + iTop when iTop is 86. The selector made here is
    ''' cleared and replaced inside InicializarGridColumnasCamposUsuarios. AgregarGridWatch gets the
    ''' grid only after its columns exist.
    ''' </summary>
    Private Sub InicializarGrids()
        Me._grdCamposUsuarios = GridSkinPlugIn.GridSkinNormal(Me.Controls, Me.Size, "grdCamposUsuarios", 1, 156, 0)
        Me._selectorColumnaCamposUsuarios = New SelectorColumna(Me._grdCamposUsuarios)

        Call Me.InicializarGridColumnasCamposUsuarios()

        MyBase.AgregarGridWatch(Me._grdCamposUsuarios)
    End Sub
    Private Sub InicializarControles()
        Call Me.InicializarControlesPosiciones()
        Call Me.InicializarAreas()
    End Sub
    ''' <summary>
    ''' The combo handler is attached after InicializarAreas has already set SelectedIndex, so that
    ''' first selection does not reach _cboAreaOnSelectedItemChanged at all.
    ''' </summary>
    Private Sub InicializarEventosDeControles()
        AddHandler Me.Resize, AddressOf Me._resize
        AddHandler Me._grdCamposUsuarios.AfterRowActivate, AddressOf Me._gridAfterRowActivate
        AddHandler Me._grdCamposUsuarios.KeyDown, AddressOf Me._gridAlarmasKeyDown
        AddHandler Me._grdCamposUsuarios.DoubleClickRow, AddressOf Me._gridDoubleClickRow
        AddHandler Me.cboArea.OnSelectedItemChanged, AddressOf Me._cboAreaOnSelectedItemChanged
    End Sub
    ''' <summary>
    ''' The combo keeps a margin of 53 pixels on each side plus one extra pixel. For example, a
    ''' control 600 wide gives a combo width of 600 - 106 + 1 = 495. _resize repeats the same
    ''' formula. The title is attached with empty text, and LlevarTexto fills it in later by the
    ''' combo's Name.
    ''' </summary>
    Private Sub InicializarControlesPosiciones()
        Me.cboArea.Left = 53
        Me.cboArea.Top = 62
        Me.cboArea.Width = Me.Width - (Me.cboArea.Left * 2) + 1

        Me._fondoDeControl.LlevarTextoTitulo(Me.cboArea, String.Empty, False)
    End Sub
    ''' <summary>
    ''' Items start with an empty name. LlevarTexto and the combo handler both read each item's
    ''' ItemID as an area value, so the names come from LlevarTexto, and the item order fixes which
    ''' area each SelectedIndex means: index 0 is Cliente, and index 4 is Proveedores.
    ''' </summary>
    Private Sub InicializarAreas()
        Me.cboArea.BeginUpdate()

        Me.cboArea.Clear()
        Me.cboArea.AgregarItem(New SimpleItem(-1, String.Empty, enAreaCamposDeUsuarios.Cliente))
        Me.cboArea.AgregarItem(New SimpleItem(-1, String.Empty, enAreaCamposDeUsuarios.Empresa))
        Me.cboArea.AgregarItem(New SimpleItem(-1, String.Empty, enAreaCamposDeUsuarios.EntidadesYCuentas_Bancos))
        Me.cboArea.AgregarItem(New SimpleItem(-1, String.Empty, enAreaCamposDeUsuarios.EntidadesYCuentas_Caja))
        Me.cboArea.AgregarItem(New SimpleItem(-1, String.Empty, enAreaCamposDeUsuarios.Proveedores))

        Me.cboArea.EndUpdate()

        ' Inicializar el área por default
        Me.cboArea.SelectedIndex = 0
        ' Set directly because the combo handler that normally keeps this in step is not attached
        ' yet. It must agree with index 0, the Cliente item.
        Me._areaCamposDeUsuarios = enAreaCamposDeUsuarios.Cliente
    End Sub
#End Region

#Region "Llevar Texto/Llevar Estilo de Texto"
    ''' <summary>
    ''' Re-applies every visible text from SoporteDeIdiomas. It runs on a language change and after
    ''' a user or company change. Each combo item is matched by ItemID and receives both the text id
    ''' and the translated name from enHelp.enPlugIn. Items with any other ItemID are left
    ''' untouched.
    ''' </summary>
    Private Sub LlevarTexto()
        Dim cboItem As SimpleItem = Nothing

        Me.HeaderName = MitaVo.SoporteDeIdiomas.TomarTexto(CInt(enIdioma.GT_CAMPOS_USUARIOS_HEADER))

        Me._fondoDeControl.LlevarTexto(Me.cboArea.Name, MitaVo.SoporteDeIdiomas.TomarTexto(enIdioma.CONFIGURACION_CAMPOS_DE_USUARIOS_SELECCIONAR_AREA))
        For Each cboItem In Me.cboArea.ListItems
            Select Case cboItem.ItemID
                Case enAreaCamposDeUsuarios.Cliente
                    cboItem.LlevarIdiomaIDyNombre(enHelp.enPlugIn.Cliente, MitaVo.SoporteDeIdiomas.TomarTexto(enHelp.enPlugIn.Cliente))

                Case enAreaCamposDeUsuarios.Empresa
                    cboItem.LlevarIdiomaIDyNombre(enHelp.enPlugIn.Empresa, MitaVo.SoporteDeIdiomas.TomarTexto(enHelp.enPlugIn.Empresa))

                Case enAreaCamposDeUsuarios.EntidadesYCuentas_Bancos
                    cboItem.LlevarIdiomaIDyNombre(enHelp.enPlugIn.EntidadesYCuentas_Bancos, MitaVo.SoporteDeIdiomas.TomarTexto(enHelp.enPlugIn.EntidadesYCuentas_Bancos))

                Case enAreaCamposDeUsuarios.EntidadesYCuentas_Caja
                    cboItem.LlevarIdiomaIDyNombre(enHelp.enPlugIn.EntidadesYCuentas_Caja, MitaVo.SoporteDeIdiomas.TomarTexto(enHelp.enPlugIn.EntidadesYCuentas_Caja))

                Case enAreaCamposDeUsuarios.Proveedores
                    cboItem.LlevarIdiomaIDyNombre(enHelp.enPlugIn.Proveedores, MitaVo.SoporteDeIdiomas.TomarTexto(enHelp.enPlugIn.Proveedores))

            End Select
        Next

        ' Header captions and tooltips are looked up by the column key constants, so they rely on
        ' InicializarGridColumnasCamposUsuarios having created all five columns.
        Me._grdCamposUsuarios.DisplayLayout.Bands(0).Columns(COL_NroSecuencia).Header.Caption = MitaVo.SoporteDeIdiomas.TomarTexto(CInt(enIdioma.GT_CAMPOS_USUARIOS_NROSEQ_CAPTION))
        Me._grdCamposUsuarios.DisplayLayout.Bands(0).Columns(COL_NroSecuencia).Header.ToolTipText = MitaVo.SoporteDeIdiomas.TomarTexto(CInt(enIdioma.GT_CAMPOS_USUARIOS_NROSEQ_TOOLTIP))
        Me._grdCamposUsuarios.DisplayLayout.Bands(0).Columns(COL_Nombre).Header.Caption = MitaVo.SoporteDeIdiomas.TomarTexto(CInt(enIdioma.CAMPOS_NOMBRE))
        Me._grdCamposUsuarios.DisplayLayout.Bands(0).Columns(COL_Nombre).Header.ToolTipText = MitaVo.SoporteDeIdiomas.TomarTexto(CInt(enIdioma.GT_CAMPOS_USUARIOS_NOMBRE_TOOLTIP))
        Me._grdCamposUsuarios.DisplayLayout.Bands(0).Columns(COL_Notas).Header.Caption = MitaVo.SoporteDeIdiomas.TomarTexto(CInt(enIdioma.CAMPOS_COMENTARIOS))
        Me._grdCamposUsuarios.DisplayLayout.Bands(0).Columns(COL_Notas).Header.ToolTipText = MitaVo.SoporteDeIdiomas.TomarTexto(CInt(enIdioma.GT_CAMPOS_USUARIOS_NOTA_TOOLTIP))
        Me._grdCamposUsuarios.DisplayLayout.Bands(0).Columns(COL_EsRequerido).Header.Caption = MitaVo.SoporteDeIdiomas.TomarTexto(CInt(enIdioma.GT_CAMPOS_USUARIOS_ES_REQUERIDO_CAPTION))
        Me._grdCamposUsuarios.DisplayLayout.Bands(0).Columns(COL_EsRequerido).Header.ToolTipText = MitaVo.SoporteDeIdiomas.TomarTexto(CInt(enIdioma.GT_CAMPOS_USUARIOS_ES_REQUERIDO_TOOLTIP))
        Me._grdCamposUsuarios.DisplayLayout.Bands(0).Columns(COL_EsBorrado).Header.Caption = MitaVo.SoporteDeIdiomas.TomarTexto(CInt(enIdioma.GT_GENERAL_ESTA_ELIMINADO_CAPTION))
        Me._grdCamposUsuarios.DisplayLayout.Bands(0).Columns(COL_EsBorrado).Header.ToolTipText = MitaVo.SoporteDeIdiomas.TomarTexto(CInt(enIdioma.GT_CAMPOS_USUARIOS_ESTA_ELIMINADO_TOOLTIP))

        ' Only the three columns registered with the selector receive a name here. NroSecuencia
        ' and EsBorrado were never added to it, so they get their text on the headers only.
        Me._selectorColumnaCamposUsuarios.LlevatTexto(Me.COL_Nombre, MitaVo.SoporteDeIdiomas.TomarTexto(CInt(enIdioma.CAMPOS_NOMBRE)))
        Me._selectorColumnaCamposUsuarios.LlevatTexto(Me.COL_Notas, MitaVo.SoporteDeIdiomas.TomarTexto(CInt(enIdioma.CAMPOS_COMENTARIOS)))
        Me._selectorColumnaCamposUsuarios.LlevatTexto(Me.COL_EsRequerido, MitaVo.SoporteDeIdiomas.TomarTexto(CInt(enIdioma.GT_CAMPOS_USUARIOS_ES_REQUERIDO_CAPTION)))
    End Sub
    ''' <summary>
    ''' Rebuilds the layout from SchemaFuente values. Worked example: with a title font size of 10
    ''' and a field height of 22, the combo top becomes 62 and iTop = 54 + 10 + 0 + 22 = 86. The
    ''' second box then starts at 103 and the grid top is 156. In a control 600 high, the grid
    ''' height is 600 - (52 + 156) = 392. The vertical increment term is multiplied by zero, so it
    ''' adds nothing.
    ''' </summary>
    Private Sub LlevarEstiloTexto()
        Dim iTop As Integer = -1

        DorraVik.GridSkinBase.LlevarGridAltura(Me._grdCamposUsuarios)

        Me.cboArea.Font = SchemaFuente.FuenteCamposContenido
        Me.cboArea.HeightFixed = SchemaFuente.CampoTamano
        Me.cboArea.ItemHeight = SchemaFuente.CampoTamanoItem
        Me.cboArea.Top = 52 + SchemaFuente.CamposTitulosFuenteTamano

        ' Clears the existing boxes so that the two defined below replace, rather than add to,
        ' those from InicializarFondo or from an earlier call.
        Me._fondoDeControl.BackgroundClear()

        iTop = 54 + SchemaFuente.CamposTitulosFuenteTamano + (SchemaFuente.CampoIncrementoVerticalConCabecera * 0) + SchemaFuente.CampoTamano
        Me._fondoDeControl.BackgroundDefineBox(True, Me.Size, 0, iTop, 0, -1)
        Me._fondoDeControl.BackgroundDefineBox(True, Me.Size, 17 + iTop, -1, 0, -1)

        Me._grdCamposUsuarios.Top = 70 + iTop
        ' The grid fills the space down to 52 pixels above the control's bottom edge, so a short
        ' control can produce a small or negative height.
        Me._grdCamposUsuarios.Height = Me.Height - (52 + Me._grdCamposUsuarios.Top)

        ' Repaints so the redefined background boxes and the moved combo show at once.
        Me.Invalidate()
    End Sub
#End Region

#Region "Manejo de CDS"
    ''' <summary>
    ''' A language change only touches texts; data and layout are kept.
    ''' </summary>
    Private Sub _CDS_ActIdioma(ByVal data As Object)
        Call Me.LlevarTexto()
    End Sub
    ''' <summary>
    ''' Reloads with (False, -1), so the first row of the new data becomes active. Texts are applied
    ''' after the reload, and the layout is applied last.
    ''' </summary>
    Private Sub _CDS_ActUsuarioConectado_ActEmpresaCambiar(ByVal data As Object)
        Call Me.ActualizarDataDelGridCampisUsuarios(False, -1)
        Call Me.LlevarTexto()
        Call Me.LlevarEstiloTexto()
    End Sub
    ''' <summary>
    ''' Tool state depends on company parameters read through SistemaPreferencias, such as the
    ''' change-log switch, so only the tools are recomputed.
    ''' </summary>
    Private Sub _CDS_ModEmpresaAct(ByVal data As Object)
        Call Me.ActualizarHabilitacionYTooltipsParaHerramientas()
    End Sub
    ''' <summary>
    ''' The message data carries the Boolean "screen open" state. Once stored in the base flag, it
    ''' gates the tools here as well as the keyboard and double-click handlers.
    ''' </summary>
    Private Sub _CDS_ActPlugInPantallaAbierta(ByVal data As Object)
        MyBase.PlugInPantallaAbierta = CBool(data)
        ' The area cannot change while a secondary screen is open, so _FormClosed dispatches on
        ' the area the screen was opened for.
        Me.cboArea.Enabled = Not MyBase.PlugInPantallaAbierta
        Call Me.ActualizarHabilitacionYTooltipsParaHerramientas()
    End Sub
    ''' <summary>
    ''' Permission changes can show, hide or disable tools, so their state is recomputed without
    ''' reloading data.
    ''' </summary>
    Private Sub _CDS_ModUsuarioActPermisos(ByVal data As Object)
        Call Me.ActualizarHabilitacionYTooltipsParaHerramientas()
    End Sub
    ''' <summary>
    ''' Presentation changes affect fonts and sizes only, so the layout is rebuilt without reloading
    ''' data.
    ''' </summary>
    Private Sub _CDS_ModUsuarioActPresentacionVisual(ByVal data As Object)
        Call Me.LlevarEstiloTexto()
    End Sub
#End Region

#Region "Manejo de Herramientas"
    ''' <summary>
    ''' Recomputes visibility, enabled state, tooltip and disabled-reason message for the five
    ''' tools, in the order Agregar, Editar, Eliminar, logs and show-deleted. The enabled results
    ''' are stored in the base flags that the keyboard and double-click handlers read. Each tool is
    ''' pushed to the toolbar through the base overload together with its shortcut key.
    ''' </summary>
    Protected Overrides Sub ActualizarHabilitacionYTooltipsParaHerramientas()
        Dim bDeshabilitarHerramienta As Boolean = False
        Dim bToolVisible As Boolean = False
        Dim bHayElementosEnGrilla As Boolean = False
        Dim bHayElementoSeleccionado As Boolean = False
        Dim bUsuarioCamposEsEliminado As Boolean = False
        Dim sTooltipTexto As String = String.Empty
        Dim sTooltipMsg As String = String.Empty
        Dim oUsuarioConectado As AlroVio.UsuarioConectado = Nothing

        ' IsLoading is True while InicializarGridColumnasCamposUsuarios and
        ' ActualizarDataDelGridCampisUsuarios run. Row activation during a refill therefore does
        ' not evaluate a half-filled grid; the reload calls this method itself once loading ends.
        If Me.EsVisible = False Or Me.IsLoading = True Then Exit Sub

        oUsuarioConectado = SistemaPreferencias.UsuarioConectado

        ' Both facts are read once here and used by every tool below.
        bHayElementosEnGrilla = Me._grdCamposUsuarios.Rows.Count > 0
        bHayElementoSeleccionado = Not (Me._grdCamposUsuarios.ActiveRow Is Nothing)
        ' The row's Tag is cast to the entity type of the current area. This holds because rows
        ' are always tagged with the type of the area that filled the grid. The 15-field count is
        ' taken only inside this block, so with no active row bDeshabilitarHerramienta stays
        ' False.
        If bHayElementoSeleccionado = True Then
            Select Case Me._areaCamposDeUsuarios
                Case enAreaCamposDeUsuarios.Cliente
                    ' Example for the limit: with 15 client fields fetched with False as the
                    ' show-deleted argument (the same value the grid passes when the toggle is
                    ' unchecked), Count is 15, 15 >= 15 is True, and Agregar is disabled. With 14
                    ' fields, Agregar stays available.
                    bUsuarioCamposEsEliminado = DirectCast(DirectCast(Me._grdCamposUsuarios.ActiveRow, Infragistics.Shared.SubObjectBase).Tag, UsuarioCamposClienteMasterEntity).EsBorradoUsuarioCamposClienteMaster

                    'Es permitido tener máximo 15 campos de usuarios por área
                    bDeshabilitarHerramienta = SoporteCamposDeUsuarios.ObtenerCamposDeUsuariosCliente(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, False).Count >= 15
                ' The company area query takes no company id, unlike the other four areas.
                Case enAreaCamposDeUsuarios.Empresa
                    bUsuarioCamposEsEliminado = DirectCast(DirectCast(Me._grdCamposUsuarios.ActiveRow, Infragistics.Shared.SubObjectBase).Tag, UsuarioCamposEmpresaMasterEntity).EsBorradoUsuarioCamposEmpresaMaster

                    'Es permitido tener máximo 15 campos de usuarios por área
                    bDeshabilitarHerramienta = SoporteCamposDeUsuarios.ObtenerCamposDeUsuariosEmpresa(False).Count >= 15
                Case enAreaCamposDeUsuarios.EntidadesYCuentas_Bancos
                    bUsuarioCamposEsEliminado = DirectCast(DirectCast(Me._grdCamposUsuarios.ActiveRow, Infragistics.Shared.SubObjectBase).Tag, UsuarioCamposEntidadBancoMasterEntity).EsBorradoUsuarioCamposEntidadBancoMaster

                    'Es permitido tener máximo 15 campos de usuarios por área
                    bDeshabilitarHerramienta = SoporteCamposDeUsuarios.ObtenerCamposDeUsuariosEntidadBanco(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, False).Count >= 15
                Case enAreaCamposDeUsuarios.EntidadesYCuentas_Caja
                    bUsuarioCamposEsEliminado = DirectCast(DirectCast(Me._grdCamposUsuarios.ActiveRow, Infragistics.Shared.SubObjectBase).Tag, UsuarioCamposEntidadCajaMasterEntity).EsBorradoUsuarioCamposEntidadCajaMaster

                    'Es permitido tener máximo 15 campos de usuarios por área
                    bDeshabilitarHerramienta = SoporteCamposDeUsuarios.ObtenerCamposDeUsuariosEntidadCaja(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, False).Count >= 15
                Case enAreaCamposDeUsuarios.Proveedores
                    bUsuarioCamposEsEliminado = DirectCast(DirectCast(Me._grdCamposUsuarios.ActiveRow, Infragistics.Shared.SubObjectBase).Tag, UsuarioCamposProveedorMasterEntity).EsBorradoUsuarioCamposProveedorMaster

                    'Es permitido tener máximo 15 campos de usuarios por área
                    bDeshabilitarHerramienta = SoporteCamposDeUsuarios.ObtenerCamposDeUsuariosProveedor(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, False).Count >= 15
            End Select
        End If

        'Se puede agregar nuevos SI:
        '   0) Usuario tiene permisos de visualizar ó agregar/editar/eliminar
        '   1) Pantalla no está abierta en el plugin
        '   2) hay menos de 15 campos de usuarios.
        If (oUsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.AdminCamposDeUsuarios) = True) Or _
            (oUsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.VisualizarCamposDeUsuarios) = True) _
            Then
            ' Agregar is shown to holders of either the Admin or the Visualizar permission for
            ' user fields.
            bToolVisible = True
            ' Comparison binds tighter than Not, and Not binds tighter than And, so this reads
            ' (Not (PlugInPantallaAbierta = True)) And (bDeshabilitarHerramienta = False). Agregar
            ' is enabled only when no secondary screen is open and the limit is not reached.
            MyBase.PermiteAgregar = Not MyBase.PlugInPantallaAbierta = True And bDeshabilitarHerramienta = False

            sTooltipTexto = MitaVo.SoporteDeIdiomas.TomarTexto(enIdioma.GT_CAMPOS_USUARIOS_AGREGAR_TT_GEN)
            sTooltipMsg = String.Empty
            ' An open screen is reported before the limit, so only one reason appears even when
            ' both apply.
            If MyBase.PlugInPantallaAbierta = True Then
                sTooltipMsg = MitaVo.SoporteDeIdiomas.TomarTexto(enIdioma.HER_PLUGIN_PANTALLA_YA_ABIERTA_MSG)
            ElseIf bDeshabilitarHerramienta = True Then
                sTooltipMsg = MitaVo.SoporteDeIdiomas.TomarTexto(enIdioma.GT_CAMPOS_USUARIOS_AGREGAR_TT_DETERMINAR)
            End If
        Else
            bToolVisible = False
            MyBase.PermiteAgregar = False

            sTooltipTexto = String.Empty
            sTooltipMsg = String.Empty
        End If
        ' F3 is bound to Agregar through the same call that sets its state.
        Call Me.ActualizarHabilitacionYTooltipsParaHerramientas(HER_CamposDeUsuariosAgregar, bToolVisible, MyBase.PermiteAgregar, sTooltipTexto, sTooltipMsg, Shortcut.F3)

        'Se puede editar si:
        '  1) Hay elementos en el grid (y el Usuario tiene permisos)
        '  2) Hay elemento seleccionado
        '  3) El elemento seleccionado no está eliminado
        '  3) Pantalla no está abierta en el plugin
        If oUsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.AdminCamposDeUsuarios) = True Then
            ' Editar is shown only with the Admin permission; the Visualizar permission alone
            ' hides it.
            bToolVisible = True
            ' The same precedence applies here: every term must hold. Selecting a deleted row
            ' disables Editar even when everything else allows it.
            MyBase.PermiteEditar = Not MyBase.PlugInPantallaAbierta = True And _
                                            bHayElementosEnGrilla = True And _
                                            bHayElementoSeleccionado = True And _
                                            bUsuarioCamposEsEliminado = False

            sTooltipTexto = MitaVo.SoporteDeIdiomas.TomarTexto(enIdioma.HER_CAMPOS_USUARIOS_EDITAR)
            sTooltipMsg = String.Empty
            ' The first failing condition decides the message, checked in this order: empty grid,
            ' no selection, deleted row, open screen. With both a deleted row and an open screen,
            ' the deleted-row text wins.
            If bHayElementosEnGrilla = False Then
                sTooltipMsg = MitaVo.SoporteDeIdiomas.TomarTexto(enIdioma.HER_NO_HAY_ELEMENTOS_EN_LA_GRILLA_MSG)
            ElseIf bHayElementoSeleccionado = False Then
                sTooltipMsg = MitaVo.SoporteDeIdiomas.TomarTexto(enIdioma.HER_NO_HAY_ELTO_SELEC_MSG)
            ElseIf bUsuarioCamposEsEliminado = True Then
                ' The "element is deleted" text is inserted as the argument of the general "cannot
                ' edit or delete" message.
                sTooltipMsg = MitaVo.SoporteDeIdiomas.TomarTextoConArgs(enIdioma.HER_ELEMENTO_ELIMINADO_NO_PUEDE_EDITAR_ELIMINAR_MSG, MitaVo.SoporteDeIdiomas.TomarTexto(enIdioma.GT_ELEMENTO_ESTA_ELIMINADO_MSG))
            ElseIf MyBase.PlugInPantallaAbierta = True Then
                sTooltipMsg = MitaVo.SoporteDeIdiomas.TomarTexto(enIdioma.HER_PLUGIN_PANTALLA_YA_ABIERTA_MSG)
            End If
        Else
            bToolVisible = False
            MyBase.PermiteEditar = False

            sTooltipTexto = String.Empty
            sTooltipMsg = String.Empty
        End If
        ' F2 is the Editar shortcut.
        Call Me.ActualizarHabilitacionYTooltipsParaHerramientas(HER_CamposDeUsuariosEditar, bToolVisible, MyBase.PermiteEditar, sTooltipTexto, sTooltipMsg, Shortcut.F2)

        'Se puede eliminar si:
        '  1) Hay elementos en el grid (y el Usuario tiene permisos)
        '  2) Hay elemento seleccionado
        '  3) El elemento seleccionado no está eliminado
        '  3) Pantalla no está abierta en el plugin
        If oUsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.AdminCamposDeUsuarios) = True Then
            ' Eliminar follows exactly the same visibility and enabling rules as Editar, including
            ' the Admin-only permission.
            bToolVisible = True
            MyBase.PermiteEliminar = Not MyBase.PlugInPantallaAbierta = True And _
                                            bHayElementosEnGrilla = True And _
                                            bHayElementoSeleccionado = True And _
                                            bUsuarioCamposEsEliminado = False

            sTooltipTexto = MitaVo.SoporteDeIdiomas.TomarTexto(enIdioma.HER_CAMPOS_USUARIOS_ELIMINAR)
            sTooltipMsg = String.Empty
            ' The message order matches Editar's, so both tools always show the same reason for
            ' being disabled.
            If bHayElementosEnGrilla = False Then
                sTooltipMsg = MitaVo.SoporteDeIdiomas.TomarTexto(enIdioma.HER_NO_HAY_ELEMENTOS_EN_LA_GRILLA_MSG)
            ElseIf bHayElementoSeleccionado = False Then
                sTooltipMsg = MitaVo.SoporteDeIdiomas.TomarTexto(enIdioma.HER_NO_HAY_ELTO_SELEC_MSG)
            ElseIf bUsuarioCamposEsEliminado = True Then
                sTooltipMsg = MitaVo.SoporteDeIdiomas.TomarTextoConArgs(enIdioma.HER_ELEMENTO_ELIMINADO_NO_PUEDE_EDITAR_ELIMINAR_MSG, MitaVo.SoporteDeIdiomas.TomarTexto(enIdioma.GT_ELEMENTO_ESTA_ELIMINADO_MSG))
            ElseIf MyBase.PlugInPantallaAbierta = True Then
                sTooltipMsg = MitaVo.SoporteDeIdiomas.TomarTexto(enIdioma.HER_PLUGIN_PANTALLA_YA_ABIERTA_MSG)
            End If
        Else
            bToolVisible = False
            MyBase.PermiteEliminar = False

            sTooltipTexto = String.Empty
            sTooltipMsg = String.Empty
        End If
        ' F4 is the Eliminar shortcut.
        Call Me.ActualizarHabilitacionYTooltipsParaHerramientas(HER_CamposDeUsuariosEliminar, bToolVisible, MyBase.PermiteEliminar, sTooltipTexto, sTooltipMsg, Shortcut.F4)

        'Se puede visualizar logs si:
        '  1) Usuario tiene permisos de visualizar logs
        '  2) Parámetro Empresa está Activado para registrar logs
        '  3) Hay elementos en el grid (y el Usuario tiene permisos)
        '  4) Hay elemento seleccionado
        If oUsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.VisualizarLogs_CamposDeUsuarios) = True And SistemaPreferencias.EmpresaSeleccionada.ParametroLogsDeCamposDeUsuario = True Then
            ' The logs tool needs both the log permission and the company parameter that turns on
            ' user-field logging. There is no deleted-row term, so logs of a deleted field can
            ' still be opened.
            bToolVisible = True
            MyBase.PermiteVisualizarLogs = Not MyBase.PlugInPantallaAbierta = True And _
                                bHayElementosEnGrilla = True And _
                                bHayElementoSeleccionado = True

            sTooltipTexto = MitaVo.SoporteDeIdiomas.TomarTexto(enIdioma.HER_CAMPOS_USUARIOS_VISUALIZAR_LOG)
            sTooltipMsg = String.Empty
            ' No deleted-row message exists for the logs tool, because a deleted row does not
            ' disable it.
            If bHayElementosEnGrilla = False Then
                sTooltipMsg = MitaVo.SoporteDeIdiomas.TomarTexto(enIdioma.HER_NO_HAY_ELEMENTOS_EN_LA_GRILLA_MSG)
            ElseIf bHayElementoSeleccionado = False Then
                sTooltipMsg = MitaVo.SoporteDeIdiomas.TomarTexto(enIdioma.HER_NO_HAY_ELTO_SELEC_MSG)
            ElseIf MyBase.PlugInPantallaAbierta = True Then
                sTooltipMsg = MitaVo.SoporteDeIdiomas.TomarTexto(enIdioma.HER_PLUGIN_PANTALLA_YA_ABIERTA_MSG)
            End If
        Else
            bToolVisible = False
            MyBase.PermiteVisualizarLogs = False

            sTooltipTexto = String.Empty
            sTooltipMsg = String.Empty
        End If
        ' F7 is the logs shortcut.
        Call Me.ActualizarHabilitacionYTooltipsParaHerramientas(HER_CamposDeUsuarioVisualizarLogs, bToolVisible, MyBase.PermiteVisualizarLogs, sTooltipTexto, sTooltipMsg, Shortcut.F7)

        'Se puede admisnitrar los campos de usuarios si:
        '  0) Usuario tiene permisos de visualizar ó agregar/editar/eliminar
        '  1) Pantalla no está abierta en el plugin
        If (oUsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.AdminCamposDeUsuarios) = True) Or _
            (oUsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.VisualizarCamposDeUsuarios) = True) _
            Then
            ' The show-deleted toggle stays enabled for permitted users even while a secondary
            ' screen is open. Its tooltip text follows the toggle state, and it never carries a
            ' disabled-reason message.
            bToolVisible = True
            MyBase.PermiteMostrarOcultar = True

            sTooltipMsg = String.Empty
            If Me._bMostrarEliminadosChecked = True Then
                sTooltipTexto = MitaVo.SoporteDeIdiomas.TomarTexto(enIdioma.HER_CAMPOS_USUARIOS_MOSTRAR_ELTOS_ELIMINADOS_CHECKED)
            Else
                sTooltipTexto = MitaVo.SoporteDeIdiomas.TomarTexto(enIdioma.HER_CAMPOS_USUARIOS_MOSTRAR_ELTOS_ELIMINADOS_UNCHECKED)
            End If
        Else
            bToolVisible = False
            MyBase.PermiteMostrarOcultar = False

            sTooltipTexto = String.Empty
            sTooltipMsg = String.Empty
        End If
        ' F12 is the show-deleted shortcut.
        Call Me.ActualizarHabilitacionYTooltipsParaHerramientas(HER_CamposDeUsuariosMostrarEliminados, bToolVisible, MyBase.PermiteMostrarOcultar, sTooltipTexto, sTooltipMsg, Shortcut.F12)
    End Sub
    ''' <summary>
    ''' Maps the activated tool key to its handler. Keys not owned by this plug-in fall through with
    ''' no action.
    ''' </summary>
    Protected Overrides Sub HerramientaActivada(ByVal strNombreDeHerramienta As String)
        Select Case strNombreDeHerramienta
            Case HER_CamposDeUsuariosAgregar
                Call Me.ManejarCamposDeUsuariosAgregar()

            Case HER_CamposDeUsuariosEditar
                Call Me.ManejarCamposDeUsuariosEditar()

            Case HER_CamposDeUsuariosEliminar
                Call Me.ManejarCamposDeUsuariosEliminar()

            Case HER_CamposDeUsuariosMostrarEliminados
                Call Me.ManejarCamposDeUsuariosMostrarEliminados()

            Case HER_CamposDeUsuarioVisualizarLogs
                Call Me.ManejarCamposDeUsuarioVisualizarLogs()

        End Select
    End Sub
    ''' <summary>
    ''' Each branch opens the same form class in Agregar mode; the branches differ only in the area
    ''' passed to it.
    ''' </summary>
    Private Sub ManejarCamposDeUsuariosAgregar()
        Select Case Me._areaCamposDeUsuarios
            Case enAreaCamposDeUsuarios.Cliente
                Call Me.ManejarCamposDeUsuariosAgregarCliente()

            Case enAreaCamposDeUsuarios.Empresa
                Call Me.ManejarCamposDeUsuariosAgregarEmpresa()

            Case enAreaCamposDeUsuarios.EntidadesYCuentas_Bancos
                Call Me.ManejarCamposDeUsuariosAgregarEntidadBanco()

            Case enAreaCamposDeUsuarios.EntidadesYCuentas_Caja
                Call Me.ManejarCamposDeUsuariosAgregarEntidadCaja()

            Case enAreaCamposDeUsuarios.Proveedores
                Call Me.ManejarCamposDeUsuariosAgregarProveedor()

        End Select
    End Sub
    ''' <summary>
    ''' Steps run in this order: the form is created and shown non-modally with this control as
    ''' owner, the action is recorded, the close handler is attached, and finally
    ''' PlugInPantallaAbiertaActualizar is sent with True, the message handled by
    ''' _CDS_ActPlugInPantallaAbierta. Only one secondary form is held. That is why tools, Enter,
    ''' Delete and double-click are all gated on PlugInPantallaAbierta before another one can be
    ''' opened.
    ''' </summary>
    Private Sub ManejarCamposDeUsuariosAgregarCliente()
        Me._frmActualPantalla = New frmCamposDeUsuariosAgregarEditarVisualizar(IBackgroundSkinBase.enModoPantalla.Agregar, enAreaCamposDeUsuarios.Cliente)
        Me._frmActualPantalla.Show(Me)
        Me._actualPantallaAccion = enActualPantallaAccion.Agregar

        AddHandler Me._frmActualPantalla.FormClosed, AddressOf Me._FormClosed

        Call Me._CDSEnviar(enCDS.PlugInPantallaAbiertaActualizar, True, True)
    End Sub
    ''' <summary>
    ''' Same open sequence as the client variant, for the company area.
    ''' </summary>
    Private Sub ManejarCamposDeUsuariosAgregarEmpresa()
        Me._frmActualPantalla = New frmCamposDeUsuariosAgregarEditarVisualizar(IBackgroundSkinBase.enModoPantalla.Agregar, enAreaCamposDeUsuarios.Empresa)
        Me._frmActualPantalla.Show(Me)
        Me._actualPantallaAccion = enActualPantallaAccion.Agregar

        AddHandler Me._frmActualPantalla.FormClosed, AddressOf Me._FormClosed

        Call Me._CDSEnviar(enCDS.PlugInPantallaAbiertaActualizar, True, True)
    End Sub
    ''' <summary>
    ''' Same open sequence as the client variant, for the bank entity area.
    ''' </summary>
    Private Sub ManejarCamposDeUsuariosAgregarEntidadBanco()
        Me._frmActualPantalla = New frmCamposDeUsuariosAgregarEditarVisualizar(IBackgroundSkinBase.enModoPantalla.Agregar, enAreaCamposDeUsuarios.EntidadesYCuentas_Bancos)
        Me._frmActualPantalla.Show(Me)
        Me._actualPantallaAccion = enActualPantallaAccion.Agregar

        AddHandler Me._frmActualPantalla.FormClosed, AddressOf Me._FormClosed

        Call Me._CDSEnviar(enCDS.PlugInPantallaAbiertaActualizar, True, True)
    End Sub
    ''' <summary>
    ''' Same open sequence as the client variant, for the cash entity area.
    ''' </summary>
    Private Sub ManejarCamposDeUsuariosAgregarEntidadCaja()
        Me._frmActualPantalla = New frmCamposDeUsuariosAgregarEditarVisualizar(IBackgroundSkinBase.enModoPantalla.Agregar, enAreaCamposDeUsuarios.EntidadesYCuentas_Caja)
        Me._frmActualPantalla.Show(Me)
        Me._actualPantallaAccion = enActualPantallaAccion.Agregar

        AddHandler Me._frmActualPantalla.FormClosed, AddressOf Me._FormClosed

        Call Me._CDSEnviar(enCDS.PlugInPantallaAbiertaActualizar, True, True)
    End Sub
    ''' <summary>
    ''' Same open sequence as the client variant, for the supplier area.
    ''' </summary>
    Private Sub ManejarCamposDeUsuariosAgregarProveedor()
        Me._frmActualPantalla = New frmCamposDeUsuariosAgregarEditarVisualizar(IBackgroundSkinBase.enModoPantalla.Agregar, enAreaCamposDeUsuarios.Proveedores)
        Me._frmActualPantalla.Show(Me)
        Me._actualPantallaAccion = enActualPantallaAccion.Agregar

        AddHandler Me._frmActualPantalla.FormClosed, AddressOf Me._FormClosed

        Call Me._CDSEnviar(enCDS.PlugInPantallaAbiertaActualizar, True, True)
    End Sub

    ''' <summary>
    ''' Does nothing without an active row, because every branch hands the row's Tag entity to the
    ''' form.
    ''' </summary>
    Private Sub ManejarCamposDeUsuariosEditar()
        If (Not (Me._grdCamposUsuarios.ActiveRow Is Nothing)) Then
            Select Case Me._areaCamposDeUsuarios
                Case enAreaCamposDeUsuarios.Cliente
                    Call Me.ManejarCamposDeUsuariosEditarCliente()

                Case enAreaCamposDeUsuarios.Empresa
                    Call Me.ManejarCamposDeUsuariosEditarEmpresa()

                Case enAreaCamposDeUsuarios.EntidadesYCuentas_Bancos
                    Call Me.ManejarCamposDeUsuariosEditarEntidadBanco()

                Case enAreaCamposDeUsuarios.EntidadesYCuentas_Caja
                    Call Me.ManejarCamposDeUsuariosEditarEntidadCaja()

                Case enAreaCamposDeUsuarios.Proveedores
                    Call Me.ManejarCamposDeUsuariosEditarProveedor()

            End Select
        End If
    End Sub
    ''' <summary>
    ''' The form receives the client entity taken from the active row.
    ''' FormClosedAgregarEditarCliente later reads the saved entity back from the form so it can
    ''' reselect that row.
    ''' </summary>
    Private Sub ManejarCamposDeUsuariosEditarCliente()
        Me._frmActualPantalla = New frmCamposDeUsuariosAgregarEditarVisualizar(IBackgroundSkinBase.enModoPantalla.Editar, DirectCast(DirectCast(Me._grdCamposUsuarios.ActiveRow, Infragistics.Shared.SubObjectBase).Tag, UsuarioCamposClienteMasterEntity))
        Me._frmActualPantalla.Show(Me)
        Me._actualPantallaAccion = enActualPantallaAccion.Editar

        AddHandler Me._frmActualPantalla.FormClosed, AddressOf Me._FormClosed

        Call Me._CDSEnviar(enCDS.PlugInPantallaAbiertaActualizar, True, True)
    End Sub
    ''' <summary>
    ''' Company variant of the edit sequence; the Tag is cast to the company entity type.
    ''' </summary>
    Private Sub ManejarCamposDeUsuariosEditarEmpresa()
        Me._frmActualPantalla = New frmCamposDeUsuariosAgregarEditarVisualizar(IBackgroundSkinBase.enModoPantalla.Editar, DirectCast(DirectCast(Me._grdCamposUsuarios.ActiveRow, Infragistics.Shared.SubObjectBase).Tag, UsuarioCamposEmpresaMasterEntity))
        Me._frmActualPantalla.Show(Me)
        Me._actualPantallaAccion = enActualPantallaAccion.Editar

        AddHandler Me._frmActualPantalla.FormClosed, AddressOf Me._FormClosed

        Call Me._CDSEnviar(enCDS.PlugInPantallaAbiertaActualizar, True, True)
    End Sub
    ''' <summary>
    ''' Bank entity variant of the edit sequence.
    ''' </summary>
    Private Sub ManejarCamposDeUsuariosEditarEntidadBanco()
        Me._frmActualPantalla = New frmCamposDeUsuariosAgregarEditarVisualizar(IBackgroundSkinBase.enModoPantalla.Editar, DirectCast(DirectCast(Me._grdCamposUsuarios.ActiveRow, Infragistics.Shared.SubObjectBase).Tag, UsuarioCamposEntidadBancoMasterEntity))
        Me._frmActualPantalla.Show(Me)
        Me._actualPantallaAccion = enActualPantallaAccion.Editar

        AddHandler Me._frmActualPantalla.FormClosed, AddressOf Me._FormClosed

        Call Me._CDSEnviar(enCDS.PlugInPantallaAbiertaActualizar, True, True)
    End Sub
    ''' <summary>
    ''' Cash entity variant of the edit sequence.
    ''' </summary>
    Private Sub ManejarCamposDeUsuariosEditarEntidadCaja()
        Me._frmActualPantalla = New frmCamposDeUsuariosAgregarEditarVisualizar(IBackgroundSkinBase.enModoPantalla.Editar, DirectCast(DirectCast(Me._grdCamposUsuarios.ActiveRow, Infragistics.Shared.SubObjectBase).Tag, UsuarioCamposEntidadCajaMasterEntity))
        Me._frmActualPantalla.Show(Me)
        Me._actualPantallaAccion = enActualPantallaAccion.Editar

        AddHandler Me._frmActualPantalla.FormClosed, AddressOf Me._FormClosed

        Call Me._CDSEnviar(enCDS.PlugInPantallaAbiertaActualizar, True, True)
    End Sub
    ''' <summary>
    ''' Supplier variant of the edit sequence.
    ''' </summary>
    Private Sub ManejarCamposDeUsuariosEditarProveedor()
        Me._frmActualPantalla = New frmCamposDeUsuariosAgregarEditarVisualizar(IBackgroundSkinBase.enModoPantalla.Editar, DirectCast(DirectCast(Me._grdCamposUsuarios.ActiveRow, Infragistics.Shared.SubObjectBase).Tag, UsuarioCamposProveedorMasterEntity))
        Me._frmActualPantalla.Show(Me)
        Me._actualPantallaAccion = enActualPantallaAccion.Editar

        AddHandler Me._frmActualPantalla.FormClosed, AddressOf Me._FormClosed

        Call Me._CDSEnviar(enCDS.PlugInPantallaAbiertaActualizar, True, True)
    End Sub

    ''' <summary>
    ''' Does nothing without an active row, because each branch reads the row's Tag to build its
    ''' confirmation.
    ''' </summary>
    Private Sub ManejarCamposDeUsuariosEliminar()
        If (Not (Me._grdCamposUsuarios.ActiveRow Is Nothing)) Then
            Select Case Me._areaCamposDeUsuarios
                Case enAreaCamposDeUsuarios.Cliente
                    Call Me.ManejarCamposDeUsuariosEliminarCliente()

                Case enAreaCamposDeUsuarios.Empresa
                    Call Me.ManejarCamposDeUsuariosEliminarEmpresa()

                Case enAreaCamposDeUsuarios.EntidadesYCuentas_Bancos
                    Call Me.ManejarCamposDeUsuariosEliminarEntidadBanco()

                Case enAreaCamposDeUsuarios.EntidadesYCuentas_Caja
                    Call Me.ManejarCamposDeUsuariosEliminarEntidadCaja()

                Case enAreaCamposDeUsuarios.Proveedores
                    Call Me.ManejarCamposDeUsuariosEliminarProveedor()

            End Select
        End If
    End Sub
    ''' <summary>
    ''' Only asks for a yes/no confirmation; nothing is deleted here. The entity is kept in the
    ''' dialog's Tag so that FormClosedEliminarCliente deletes exactly the field that was confirmed,
    ''' whatever happens to the grid's active row in the meantime. The confirmation text carries the
    ''' trimmed field name.
    ''' </summary>
    Private Sub ManejarCamposDeUsuariosEliminarCliente()
        Dim sMsg As String = String.Empty
        Dim oUsuarioCampos As UsuarioCamposClienteMasterEntity = Nothing

        sMsg = String.Empty
        ' The Object Tag is assigned to the typed variable through implicit conversion, so a Tag
        ' of another area's type would fail here.
        oUsuarioCampos = Me._grdCamposUsuarios.ActiveRow.Tag
        sMsg = MitaVo.SoporteDeIdiomas.TomarTextoConArgs(enIdioma.MSG_CONFIRMAR_ELIMINAR_CAMPOS_USUARIOS_1, oUsuarioCampos.NombreUsuarioCamposClienteMaster.Trim)

        Me._frmActualPantalla = New frmMsgBox(MitaVo.SoporteDeIdiomas.TomarTexto(CInt(enIdioma.HER_CAMPOS_USUARIOS_ELIMINAR)), sMsg, frmMsgBox.enMsgBoxTipo.Question, frmMsgBox.enMsgBoxBotones.SiNo)
        Me._frmActualPantalla.Tag = oUsuarioCampos
        Me._frmActualPantalla.Show(Me)
        Me._actualPantallaAccion = enActualPantallaAccion.Eliminar

        AddHandler Me._frmActualPantalla.FormClosed, AddressOf Me._FormClosed

        Call Me._CDSEnviar(enCDS.PlugInPantallaAbiertaActualizar, True, True)
    End Sub
    ''' <summary>
    ''' Company variant of the delete confirmation.
    ''' </summary>
    Private Sub ManejarCamposDeUsuariosEliminarEmpresa()
        Dim sMsg As String = String.Empty
        Dim oUsuarioCampos As UsuarioCamposEmpresaMasterEntity = Nothing

        sMsg = String.Empty
        oUsuarioCampos = Me._grdCamposUsuarios.ActiveRow.Tag
        sMsg = MitaVo.SoporteDeIdiomas.TomarTextoConArgs(enIdioma.MSG_CONFIRMAR_ELIMINAR_CAMPOS_USUARIOS_1, oUsuarioCampos.NombreUsuarioCamposEmpresaMaster.Trim)

        Me._frmActualPantalla = New frmMsgBox(MitaVo.SoporteDeIdiomas.TomarTexto(CInt(enIdioma.HER_CAMPOS_USUARIOS_ELIMINAR)), sMsg, frmMsgBox.enMsgBoxTipo.Question, frmMsgBox.enMsgBoxBotones.SiNo)
        Me._frmActualPantalla.Tag = oUsuarioCampos
        Me._frmActualPantalla.Show(Me)
        Me._actualPantallaAccion = enActualPantallaAccion.Eliminar

        AddHandler Me._frmActualPantalla.FormClosed, AddressOf Me._FormClosed

        Call Me._CDSEnviar(enCDS.PlugInPantallaAbiertaActualizar, True, True)
    End Sub
    ''' <summary>
    ''' Bank entity variant of the delete confirmation.
    ''' </summary>
    Private Sub ManejarCamposDeUsuariosEliminarEntidadBanco()
        Dim sMsg As String = String.Empty
        Dim oUsuarioCampos As UsuarioCamposEntidadBancoMasterEntity = Nothing

        sMsg = String.Empty
        oUsuarioCampos = Me._grdCamposUsuarios.ActiveRow.Tag
        sMsg = MitaVo.SoporteDeIdiomas.TomarTextoConArgs(enIdioma.MSG_CONFIRMAR_ELIMINAR_CAMPOS_USUARIOS_1, oUsuarioCampos.NombreUsuarioCamposEntidadBancoMaster.Trim)

        Me._frmActualPantalla = New frmMsgBox(MitaVo.SoporteDeIdiomas.TomarTexto(CInt(enIdioma.HER_CAMPOS_USUARIOS_ELIMINAR)), sMsg, frmMsgBox.enMsgBoxTipo.Question, frmMsgBox.enMsgBoxBotones.SiNo)
        Me._frmActualPantalla.Tag = oUsuarioCampos
        Me._frmActualPantalla.Show(Me)
        Me._actualPantallaAccion = enActualPantallaAccion.Eliminar

        AddHandler Me._frmActualPantalla.FormClosed, AddressOf Me._FormClosed

        Call Me._CDSEnviar(enCDS.PlugInPantallaAbiertaActualizar, True, True)
    End Sub
    ''' <summary>
    ''' Cash entity variant of the delete confirmation.
    ''' </summary>
    Private Sub ManejarCamposDeUsuariosEliminarEntidadCaja()
        Dim sMsg As String = String.Empty
        Dim oUsuarioCampos As UsuarioCamposEntidadCajaMasterEntity = Nothing

        sMsg = String.Empty
        oUsuarioCampos = Me._grdCamposUsuarios.ActiveRow.Tag
        sMsg = MitaVo.SoporteDeIdiomas.TomarTextoConArgs(enIdioma.MSG_CONFIRMAR_ELIMINAR_CAMPOS_USUARIOS_1, oUsuarioCampos.NombreUsuarioCamposEntidadCajaMaster.Trim)

        Me._frmActualPantalla = New frmMsgBox(MitaVo.SoporteDeIdiomas.TomarTexto(CInt(enIdioma.HER_CAMPOS_USUARIOS_ELIMINAR)), sMsg, frmMsgBox.enMsgBoxTipo.Question, frmMsgBox.enMsgBoxBotones.SiNo)
        Me._frmActualPantalla.Tag = oUsuarioCampos
        Me._frmActualPantalla.Show(Me)
        Me._actualPantallaAccion = enActualPantallaAccion.Eliminar

        AddHandler Me._frmActualPantalla.FormClosed, AddressOf Me._FormClosed

        Call Me._CDSEnviar(enCDS.PlugInPantallaAbiertaActualizar, True, True)
    End Sub
    ''' <summary>
    ''' Supplier variant of the delete confirmation.
    ''' </summary>
    Private Sub ManejarCamposDeUsuariosEliminarProveedor()
        Dim sMsg As String = String.Empty
        Dim oUsuarioCampos As UsuarioCamposProveedorMasterEntity = Nothing

        sMsg = String.Empty
        oUsuarioCampos = Me._grdCamposUsuarios.ActiveRow.Tag
        sMsg = MitaVo.SoporteDeIdiomas.TomarTextoConArgs(enIdioma.MSG_CONFIRMAR_ELIMINAR_CAMPOS_USUARIOS_1, oUsuarioCampos.NombreUsuarioCamposProveedorMaster.Trim)

        Me._frmActualPantalla = New frmMsgBox(MitaVo.SoporteDeIdiomas.TomarTexto(CInt(enIdioma.HER_CAMPOS_USUARIOS_ELIMINAR)), sMsg, frmMsgBox.enMsgBoxTipo.Question, frmMsgBox.enMsgBoxBotones.SiNo)
        Me._frmActualPantalla.Tag = oUsuarioCampos
        Me._frmActualPantalla.Show(Me)
        Me._actualPantallaAccion = enActualPantallaAccion.Eliminar

        AddHandler Me._frmActualPantalla.FormClosed, AddressOf Me._FormClosed

        Call Me._CDSEnviar(enCDS.PlugInPantallaAbiertaActualizar, True, True)
    End Sub

    ''' <summary>
    ''' Reads the toggle state from the first toolbar, then reloads with reselection on, so the
    ''' current row stays active if it is still listed. Example: if a deleted row is active and the
    ''' toggle is turned off, that row is no longer fetched, so the first row becomes active. The
    ''' EsBorrado column is visible only while deleted rows are included.
    ''' </summary>
    Private Sub ManejarCamposDeUsuariosMostrarEliminados()
        Me.Cursor = Cursors.WaitCursor
        Try
            ' The cast requires the tool under this key in the first toolbar to be a state button.
            Me._bMostrarEliminadosChecked = CType(Me.ToolBar.Toolbars(0).Tools.Item(HER_CamposDeUsuariosMostrarEliminados), Infragistics.Win.UltraWinToolbars.StateButtonTool).Checked

            'Actualizar datos
            Call Me.ActualizarDataDelGridCampisUsuarios(True)

            Me._grdCamposUsuarios.DisplayLayout.Bands(0).Columns(COL_EsBorrado).Hidden = Not Me._bMostrarEliminadosChecked
        Catch ex As System.Exception
            ' A failure inside the reload could leave IsLoading True, and
            ' ActualizarHabilitacionYTooltipsParaHerramientas would then keep returning early.
            ' Resetting it here, before refreshing tools, avoids that.
            Me.IsLoading = False
            Me._grdCamposUsuarios.DisplayLayout.Bands(0).Columns(COL_EsBorrado).Hidden = Not Me._bMostrarEliminadosChecked
            Call Me.ActualizarHabilitacionYTooltipsParaHerramientas()
            ' Shows the innermost exception message under the plug-in header as a modal dialog.
            ElviLin.AyudaPantalla.MostrarMensajeModal(Me, MitaVo.SoporteDeIdiomas.TomarTexto(CInt(enIdioma.GT_CAMPOS_USUARIOS_HEADER)), TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex), frmMsgBox.enMsgBoxTipo.OK, frmMsgBox.enMsgBoxBotones.Cerrar, String.Empty, String.Empty, String.Empty)
        Finally
            ' The cursor is restored on both the success and the failure path.
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Opens the log viewer for the active row, passing the change-log area that matches the
    ''' current area and the row's id. _FormClosed has no case for VisualizarLogs, so closing the
    ''' viewer only runs the common cleanup.
    ''' </summary>
    Private Sub ManejarCamposDeUsuarioVisualizarLogs()
        If (Not (Me._grdCamposUsuarios.ActiveRow Is Nothing)) Then
            Select Case Me._areaCamposDeUsuarios
                Case enAreaCamposDeUsuarios.Cliente
                    Me._frmActualPantalla = New frmLogsVisualizar(enDBChangeLogArea.Cliente_CampoUsuario, DirectCast(DirectCast(Me._grdCamposUsuarios.ActiveRow, Infragistics.Shared.SubObjectBase).Tag, UsuarioCamposClienteMasterEntity).IdusuarioCamposClienteMaster, True)

                Case enAreaCamposDeUsuarios.Empresa
                    Me._frmActualPantalla = New frmLogsVisualizar(enDBChangeLogArea.Empresa_CampoUsuario, DirectCast(DirectCast(Me._grdCamposUsuarios.ActiveRow, Infragistics.Shared.SubObjectBase).Tag, UsuarioCamposEmpresaMasterEntity).IdusuarioCamposEmpresaMaster, True)

                Case enAreaCamposDeUsuarios.EntidadesYCuentas_Bancos
                    Me._frmActualPantalla = New frmLogsVisualizar(enDBChangeLogArea.EntidadesYCuentas_Bancos_CampoUsuario, DirectCast(DirectCast(Me._grdCamposUsuarios.ActiveRow, Infragistics.Shared.SubObjectBase).Tag, UsuarioCamposEntidadBancoMasterEntity).IdusuarioCamposEntidadBancoMaster, True)

                Case enAreaCamposDeUsuarios.EntidadesYCuentas_Caja
                    Me._frmActualPantalla = New frmLogsVisualizar(enDBChangeLogArea.EntidadesYCuentas_Caja_CampoUsuario, DirectCast(DirectCast(Me._grdCamposUsuarios.ActiveRow, Infragistics.Shared.SubObjectBase).Tag, UsuarioCamposEntidadCajaMasterEntity).IdusuarioCamposEntidadCajaMaster, True)

                Case enAreaCamposDeUsuarios.Proveedores
                    Me._frmActualPantalla = New frmLogsVisualizar(enDBChangeLogArea.Proveedor_CampoUsuario, DirectCast(DirectCast(Me._grdCamposUsuarios.ActiveRow, Infragistics.Shared.SubObjectBase).Tag, UsuarioCamposProveedorMasterEntity).IdusuarioCamposProveedorMaster, True)

            End Select
            ' Shared by all five branches. The same open sequence as the other screens follows:
            ' show, record the action, hook the close event, announce the open screen.
            Me._frmActualPantalla.Show(Me)
            Me._actualPantallaAccion = enActualPantallaAccion.VisualizarLogs

            AddHandler Me._frmActualPantalla.FormClosed, AddressOf Me._FormClosed

            Call Me._CDSEnviar(enCDS.PlugInPantallaAbiertaActualizar, True, True)
        End If
    End Sub
    ''' <summary>
    ''' Detaches the handler first so the form cannot call back into this control again. Dispatch
    ''' uses _areaCamposDeUsuarios, which cannot have changed while the screen was open because the
    ''' combo was disabled. The area-specific methods read _frmActualPantalla, so they must run
    ''' before it is disposed. Sending False at the end re-enables the combo and the tools.
    ''' </summary>
    Private Sub _FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        RemoveHandler Me._frmActualPantalla.FormClosed, AddressOf Me._FormClosed

        Select Case Me._actualPantallaAccion
            ' Add and edit share one post-close path per area, because both come from the same
            ' form class.
            Case enActualPantallaAccion.Agregar, enActualPantallaAccion.Editar
                Select Case Me._areaCamposDeUsuarios
                    Case enAreaCamposDeUsuarios.Cliente
                        Call Me.FormClosedAgregarEditarCliente()

                    Case enAreaCamposDeUsuarios.Empresa
                        Call Me.FormClosedAgregarEditarEmpresa()

                    Case enAreaCamposDeUsuarios.EntidadesYCuentas_Bancos
                        Call Me.FormClosedAgregarEditarEntidadBanco()

                    Case enAreaCamposDeUsuarios.EntidadesYCuentas_Caja
                        Call Me.FormClosedAgregarEditarEntidadCaja()

                    Case enAreaCamposDeUsuarios.Proveedores
                        Call Me.FormClosedAgregarEditarProveedor()

                End Select

            ' Deletion happens only here, after the confirmation dialog has closed.
            Case enActualPantallaAccion.Eliminar
                Select Case Me._areaCamposDeUsuarios
                    Case enAreaCamposDeUsuarios.Cliente
                        Call Me.FormClosedEliminarCliente()

                    Case enAreaCamposDeUsuarios.Empresa
                        Call Me.FormClosedEliminarEmpresa()

                    Case enAreaCamposDeUsuarios.EntidadesYCuentas_Bancos
                        Call Me.FormClosedEliminarEntidadBanco()

                    Case enAreaCamposDeUsuarios.EntidadesYCuentas_Caja
                        Call Me.FormClosedEliminarEntidadCaja()

                    Case enAreaCamposDeUsuarios.Proveedores
                        Call Me.FormClosedEliminarProveedor()

                End Select

        End Select

        ' Every action, including VisualizarLogs, reaches this cleanup, so no closed form is kept.
        Me._frmActualPantalla.Dispose()
        Me._frmActualPantalla = Nothing

        Call Me._CDSEnviar(enCDS.PlugInPantallaAbiertaActualizar, False, True)
    End Sub
    ''' <summary>
    ''' Acts only when the form reports Cambiado; any other result leaves the grid and messages
    ''' alone. Example: editing field 42 returns an entity with id 42, so the reload is called as
    ''' (True, 42) and row 42 is active again. With no entity returned, the reload is called as
    ''' (False, -1) and the first row becomes active.
    ''' </summary>
    Private Sub FormClosedAgregarEditarCliente()
        Dim frmActual As frmCamposDeUsuariosAgregarEditarVisualizar = Nothing

        ' The held Form is converted implicitly to the concrete form type to read its results.
        frmActual = Me._frmActualPantalla
        If frmActual.ResultadoDePantalla = enResultadoDePantalla.Cambiado Then
            ' Actualizar lista
            If Not (frmActual.UsuarioCamposClienteMaster Is Nothing) Then
                ' Se debe actualizar
                Call Me.ActualizarDataDelGridCampisUsuarios(True, frmActual.UsuarioCamposClienteMaster.IdusuarioCamposClienteMaster)
            Else
                ' Se mantiene el NULO
                Call Me.ActualizarDataDelGridCampisUsuarios(False, -1)
            End If

            ' Actualizar la página de herramientas
            Call Me._CDSEnviar(enCDS.ModCamposDeUsuariosClienteActualizar, Nothing, True)

            ' Enviar una señal de 'log que se ha grabado' solo si NO hay errores
            If (frmActual.EstaActualizadoLog = True) Then
                ' Sent only when the form reports that its change-log entry was written.
                Call Me._CDSEnviar(enCDS.ChangeLogActualizar, enDBChangeLogArea.Cliente_CampoUsuario, True)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Company variant: it reselects by the company field id and sends the company CDS message.
    ''' </summary>
    Private Sub FormClosedAgregarEditarEmpresa()
        Dim frmActual As frmCamposDeUsuariosAgregarEditarVisualizar = Nothing

        frmActual = Me._frmActualPantalla
        If frmActual.ResultadoDePantalla = enResultadoDePantalla.Cambiado Then
            ' Actualizar lista
            If Not (frmActual.UsuarioCamposEmpresaMaster Is Nothing) Then
                ' Se debe actualizar
                Call Me.ActualizarDataDelGridCampisUsuarios(True, frmActual.UsuarioCamposEmpresaMaster.IdusuarioCamposEmpresaMaster)
            Else
                ' Se mantiene el NULO
                Call Me.ActualizarDataDelGridCampisUsuarios(False, -1)
            End If

            ' Actualizar la página de herramientas
            Call Me._CDSEnviar(enCDS.ModCamposDeUsuariosEmpresaActualizar, Nothing, True)

            ' Enviar una señal de 'log que se ha grabado' solo si NO hay errores
            If (frmActual.EstaActualizadoLog = True) Then
                ' Log notification for the company area, sent under the same condition as the
                ' client variant.
                Call Me._CDSEnviar(enCDS.ChangeLogActualizar, enDBChangeLogArea.Empresa_CampoUsuario, True)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Bank entity variant of the add/edit close handling.
    ''' </summary>
    Private Sub FormClosedAgregarEditarEntidadBanco()
        Dim frmActual As frmCamposDeUsuariosAgregarEditarVisualizar = Nothing

        frmActual = Me._frmActualPantalla
        If frmActual.ResultadoDePantalla = enResultadoDePantalla.Cambiado Then
            ' Actualizar lista
            If Not (frmActual.UsuarioCamposEntidadBancoMaster Is Nothing) Then
                ' Se debe actualizar
                Call Me.ActualizarDataDelGridCampisUsuarios(True, frmActual.UsuarioCamposEntidadBancoMaster.IdusuarioCamposEntidadBancoMaster)
            Else
                ' Se mantiene el NULO
                Call Me.ActualizarDataDelGridCampisUsuarios(False, -1)
            End If

            ' Actualizar la página de herramientas
            Call Me._CDSEnviar(enCDS.ModCamposDeUsuariosEntidadBancoActualizar, Nothing, True)

            ' Enviar una señal de 'log que se ha grabado' solo si NO hay errores
            If (frmActual.EstaActualizadoLog = True) Then
                ' Log notification for the bank entity area.
                Call Me._CDSEnviar(enCDS.ChangeLogActualizar, enDBChangeLogArea.EntidadesYCuentas_Bancos_CampoUsuario, True)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Cash entity variant of the add/edit close handling.
    ''' </summary>
    Private Sub FormClosedAgregarEditarEntidadCaja()
        Dim frmActual As frmCamposDeUsuariosAgregarEditarVisualizar = Nothing

        frmActual = Me._frmActualPantalla
        If frmActual.ResultadoDePantalla = enResultadoDePantalla.Cambiado Then
            ' Actualizar lista
            If Not (frmActual.UsuarioCamposEntidadCajaMaster Is Nothing) Then
                ' Se debe actualizar
                Call Me.ActualizarDataDelGridCampisUsuarios(True, frmActual.UsuarioCamposEntidadCajaMaster.IdusuarioCamposEntidadCajaMaster)
            Else
                ' Se mantiene el NULO
                Call Me.ActualizarDataDelGridCampisUsuarios(False, -1)
            End If

            ' Actualizar la página de herramientas
            Call Me._CDSEnviar(enCDS.ModCamposDeUsuariosEntidadCajaActualizar, Nothing, True)

            ' Enviar una señal de 'log que se ha grabado' solo si NO hay errores
            If (frmActual.EstaActualizadoLog = True) Then
                ' Log notification for the cash entity area.
                Call Me._CDSEnviar(enCDS.ChangeLogActualizar, enDBChangeLogArea.EntidadesYCuentas_Caja_CampoUsuario, True)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Supplier variant of the add/edit close handling.
    ''' </summary>
    Private Sub FormClosedAgregarEditarProveedor()
        Dim frmActual As frmCamposDeUsuariosAgregarEditarVisualizar = Nothing

        frmActual = Me._frmActualPantalla
        If frmActual.ResultadoDePantalla = enResultadoDePantalla.Cambiado Then
            ' Actualizar lista
            If Not (frmActual.UsuarioCamposProveedorMaster Is Nothing) Then
                ' Se debe actualizar
                Call Me.ActualizarDataDelGridCampisUsuarios(True, frmActual.UsuarioCamposProveedorMaster.IdusuarioCamposProveedorMaster)
            Else
                ' Se mantiene el NULO
                Call Me.ActualizarDataDelGridCampisUsuarios(False, -1)
            End If

            ' Actualizar la página de herramientas
            Call Me._CDSEnviar(enCDS.ModCamposDeUsuariosProveedorActualizar, Nothing, True)

            ' Enviar una señal de 'log que se ha grabado' solo si NO hay errores
            If (frmActual.EstaActualizadoLog = True) Then
                ' Log notification for the supplier area.
                Call Me._CDSEnviar(enCDS.ChangeLogActualizar, enDBChangeLogArea.Proveedor_CampoUsuario, True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs only when the confirmation returned Si. The id and name are taken from the entity kept
    ''' in the dialog's Tag, so they are still available for the log step after the deletion.
    ''' </summary>
    Private Sub FormClosedEliminarCliente()
        Dim iActivoItemID As Integer = -1
        Dim oSistemaPreferencias As EmpresaSeleccionada = Nothing
        Dim sError As String = String.Empty
        Dim oUsuarioCampos As UsuarioCamposClienteMasterEntity = Nothing

        oSistemaPreferencias = AlroVio.SistemaPreferencias.EmpresaSeleccionada
        If CType(Me._frmActualPantalla, IPantallaStandard).ResultadoDePantalla = enResultadoDePantalla.Si Then
            oUsuarioCampos = CType(Me._frmActualPantalla.Tag, UsuarioCamposClienteMasterEntity)
            ' The id is kept in a local because the log calls below need it after the deletion.
            iActivoItemID = oUsuarioCampos.IdusuarioCamposClienteMaster

            ' Every step in this Try, including the log writes that run after the reload, reports
            ' its failure through the same error dialog. Steps that already finished are not
            ' undone.
            Try
                ' The second argument is True exactly when the company does not keep logs for
                ' deleted items; the Else branch below also removes that item's logs in that case.
                Call SoporteCamposDeUsuarios.EliminarCampoDeUsuarionCliente(oUsuarioCampos, Not oSistemaPreferencias.ParametroLogsMantenerLogParaItemEliminados)
                ' Reloads with the first row active, since the row that was active has just been
                ' deleted.
                Call Me.ActualizarDataDelGridCampisUsuarios(False, -1)
                Call Me._CDSEnviar(enCDS.ModCamposDeUsuariosClienteActualizar, Nothing, True)

                ' Actualiza Logs (y Notifica si fue Grabado)
                If (oSistemaPreferencias.ParametroLogsDeCamposDeUsuario = True) Then
                    ' When logs of deleted items are kept, an Eliminado entry is added whose text
                    ' is the text id placed into the marker, followed by the name. For the client
                    ' area, Replace swaps the single n for 22000, giving "##**22000**## [name].".
                    ' Otherwise the item's existing logs are removed. In both cases
                    ' ChangeLogActualizar is sent.
                    If (oSistemaPreferencias.ParametroLogsMantenerLogParaItemEliminados = True) Then
                        ' Indica 'Eliminado' y se guarda en log
                        SoporteChangeLog.AgregarChangeLog(oSistemaPreferencias.Empresa.Idempresa, AlroVio.SistemaPreferencias.UsuarioConectado.Usuario.Idusuario, iActivoItemID, enDBChangeLogArea.Cliente_CampoUsuario, enDBChangeLogAccionTipo.Eliminado_es, "##**n**##".Replace("n", CInt(enIdioma.HELPER_CHANGE_LOG_CAMPO_DE_USUARIO_CLIENTE_ELIMINADO_es).ToString) & " [" & oUsuarioCampos.NombreUsuarioCamposClienteMaster.Trim & "].", Nothing)

                        ' E.O.F.
                        Call Me._CDSEnviar(enCDS.ChangeLogActualizar, enDBChangeLogArea.Cliente_CampoUsuario, True)
                    Else
                        ' Se elimina de esta lista
                        SoporteChangeLog.EliminarChangeLogsParaItem(enDBChangeLogArea.Cliente_CampoUsuario, iActivoItemID, Nothing)

                        ' (llamar si hay cambios)
                        Call Me._CDSEnviar(enCDS.ChangeLogActualizar, enDBChangeLogArea.Cliente_CampoUsuario, True)
                    End If
                End If
            Catch ex As System.Exception
                ' Two line breaks separate the generic error text from the innermost exception
                ' message that is inserted into MSG_ERROR_ELIMINAR_CAMPOS_USUARIOS_1.
                sError = System.Environment.NewLine & System.Environment.NewLine & TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
                ElviLin.AyudaPantalla.MostrarMensajeModal(Me, MitaVo.SoporteDeIdiomas.TomarTexto(CInt(enIdioma.HER_CAMPOS_USUARIOS_ELIMINAR)), MitaVo.SoporteDeIdiomas.TomarTextoConArgs(enIdioma.MSG_ERROR_ELIMINAR_CAMPOS_USUARIOS_1, sError), frmMsgBox.enMsgBoxTipo.OK, frmMsgBox.enMsgBoxBotones.Cerrar, String.Empty, String.Empty, String.Empty)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Company variant of the deletion, with the same Si check, log rules and error handling as the
    ''' client variant.
    ''' </summary>
    Private Sub FormClosedEliminarEmpresa()
        Dim iActivoItemID As Integer = -1
        Dim oSistemaPreferencias As EmpresaSeleccionada = Nothing
        Dim sError As String = String.Empty
        Dim oUsuarioCampos As UsuarioCamposEmpresaMasterEntity = Nothing

        oSistemaPreferencias = AlroVio.SistemaPreferencias.EmpresaSeleccionada
        If CType(Me._frmActualPantalla, IPantallaStandard).ResultadoDePantalla = enResultadoDePantalla.Si Then
            oUsuarioCampos = CType(Me._frmActualPantalla.Tag, UsuarioCamposEmpresaMasterEntity)
            iActivoItemID = oUsuarioCampos.IdusuarioCamposEmpresaMaster

            Try
                Call SoporteCamposDeUsuarios.EliminarCampoDeUsuarionEmpresa(oUsuarioCampos, Not oSistemaPreferencias.ParametroLogsMantenerLogParaItemEliminados)
                Call Me.ActualizarDataDelGridCampisUsuarios(False, -1)
                Call Me._CDSEnviar(enCDS.ModCamposDeUsuariosEmpresaActualizar, Nothing, True)

                ' Actualiza Logs (y Notifica si fue Grabado)
                If (oSistemaPreferencias.ParametroLogsDeCamposDeUsuario = True) Then
                    If (oSistemaPreferencias.ParametroLogsMantenerLogParaItemEliminados = True) Then
                        ' For the company area, the marker receives 22001, giving "##**22001**##
                        ' [name].".
                        SoporteChangeLog.AgregarChangeLog(oSistemaPreferencias.Empresa.Idempresa, AlroVio.SistemaPreferencias.UsuarioConectado.Usuario.Idusuario, iActivoItemID, enDBChangeLogArea.Empresa_CampoUsuario, enDBChangeLogAccionTipo.Eliminado_es, "##**n**##".Replace("n", CInt(enIdioma.HELPER_CHANGE_LOG_CAMPO_DE_USUARIO_EMPRESA_ELIMINADO_es).ToString) & " [" & oUsuarioCampos.NombreUsuarioCamposEmpresaMaster.Trim & "].", Nothing)
                        Call Me._CDSEnviar(enCDS.ChangeLogActualizar, enDBChangeLogArea.Empresa_CampoUsuario, True)
                    Else
                        ' Removes the company field's logs when logs of deleted items are not
                        ' kept.
                        SoporteChangeLog.EliminarChangeLogsParaItem(enDBChangeLogArea.Empresa_CampoUsuario, iActivoItemID, Nothing)
                        Call Me._CDSEnviar(enCDS.ChangeLogActualizar, enDBChangeLogArea.Empresa_CampoUsuario, True)
                    End If
                End If
            Catch ex As System.Exception
                ' Same error text composition as in the client variant.
                sError = System.Environment.NewLine & System.Environment.NewLine & TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
                ElviLin.AyudaPantalla.MostrarMensajeModal(Me, MitaVo.SoporteDeIdiomas.TomarTexto(CInt(enIdioma.HER_CAMPOS_USUARIOS_ELIMINAR)), MitaVo.SoporteDeIdiomas.TomarTextoConArgs(enIdioma.MSG_ERROR_ELIMINAR_CAMPOS_USUARIOS_1, sError), frmMsgBox.enMsgBoxTipo.OK, frmMsgBox.enMsgBoxBotones.Cerrar, String.Empty, String.Empty, String.Empty)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Bank entity variant of the deletion.
    ''' </summary>
    Private Sub FormClosedEliminarEntidadBanco()
        Dim iActivoItemID As Integer = -1
        Dim oSistemaPreferencias As EmpresaSeleccionada = Nothing
        Dim sError As String = String.Empty
        Dim oUsuarioCampos As UsuarioCamposEntidadBancoMasterEntity = Nothing

        oSistemaPreferencias = AlroVio.SistemaPreferencias.EmpresaSeleccionada
        If CType(Me._frmActualPantalla, IPantallaStandard).ResultadoDePantalla = enResultadoDePantalla.Si Then
            oUsuarioCampos = CType(Me._frmActualPantalla.Tag, UsuarioCamposEntidadBancoMasterEntity)
            iActivoItemID = oUsuarioCampos.IdusuarioCamposEntidadBancoMaster

            Try
                Call SoporteCamposDeUsuarios.EliminarCampoDeUsuarionEntidadBanco(oUsuarioCampos, Not oSistemaPreferencias.ParametroLogsMantenerLogParaItemEliminados)
                Call Me.ActualizarDataDelGridCampisUsuarios(False, -1)
                Call Me._CDSEnviar(enCDS.ModCamposDeUsuariosEntidadBancoActualizar, Nothing, True)

                ' Actualiza Logs (y Notifica si fue Grabado)
                If (oSistemaPreferencias.ParametroLogsDeCamposDeUsuario = True) Then
                    ' For the bank entity area, the marker receives 22002.
                    If (oSistemaPreferencias.ParametroLogsMantenerLogParaItemEliminados = True) Then
                        ' Indica 'Eliminado' y se guarda en log
                        SoporteChangeLog.AgregarChangeLog(oSistemaPreferencias.Empresa.Idempresa, AlroVio.SistemaPreferencias.UsuarioConectado.Usuario.Idusuario, iActivoItemID, enDBChangeLogArea.EntidadesYCuentas_Bancos_CampoUsuario, enDBChangeLogAccionTipo.Eliminado_es, "##**n**##".Replace("n", CInt(enIdioma.HELPER_CHANGE_LOG_CAMPO_DE_USUARIO_ENTIDAD_BANCO_ELIMINADO_es).ToString) & " [" & oUsuarioCampos.NombreUsuarioCamposEntidadBancoMaster.Trim & "].", Nothing)

                        ' E.O.F.
                        Call Me._CDSEnviar(enCDS.ChangeLogActualizar, enDBChangeLogArea.EntidadesYCuentas_Bancos_CampoUsuario, True)
                    Else
                        ' Se elimina de esta lista
                        SoporteChangeLog.EliminarChangeLogsParaItem(enDBChangeLogArea.EntidadesYCuentas_Bancos_CampoUsuario, iActivoItemID, Nothing)

                        ' (llamar si hay cambios)
                        Call Me._CDSEnviar(enCDS.ChangeLogActualizar, enDBChangeLogArea.EntidadesYCuentas_Bancos_CampoUsuario, True)
                    End If
                End If
            Catch ex As System.Exception
                ' Same error text composition as in the client variant.
                sError = System.Environment.NewLine & System.Environment.NewLine & TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
                ElviLin.AyudaPantalla.MostrarMensajeModal(Me, MitaVo.SoporteDeIdiomas.TomarTexto(CInt(enIdioma.HER_CAMPOS_USUARIOS_ELIMINAR)), MitaVo.SoporteDeIdiomas.TomarTextoConArgs(enIdioma.MSG_ERROR_ELIMINAR_CAMPOS_USUARIOS_1, sError), frmMsgBox.enMsgBoxTipo.OK, frmMsgBox.enMsgBoxBotones.Cerrar, String.Empty, String.Empty, String.Empty)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Cash entity variant of the deletion.
    ''' </summary>
    Private Sub FormClosedEliminarEntidadCaja()
        Dim iActivoItemID As Integer = -1
        Dim oSistemaPreferencias As EmpresaSeleccionada = Nothing
        Dim sError As String = String.Empty
        Dim oUsuarioCampos As UsuarioCamposEntidadCajaMasterEntity = Nothing

        oSistemaPreferencias = AlroVio.SistemaPreferencias.EmpresaSeleccionada
        If CType(Me._frmActualPantalla, IPantallaStandard).ResultadoDePantalla = enResultadoDePantalla.Si Then
            oUsuarioCampos = CType(Me._frmActualPantalla.Tag, UsuarioCamposEntidadCajaMasterEntity)
            iActivoItemID = oUsuarioCampos.IdusuarioCamposEntidadCajaMaster

            Try
                Call SoporteCamposDeUsuarios.EliminarCampoDeUsuarionEntidadCaja(oUsuarioCampos, Not oSistemaPreferencias.ParametroLogsMantenerLogParaItemEliminados)
                Call Me.ActualizarDataDelGridCampisUsuarios(False, -1)
                Call Me._CDSEnviar(enCDS.ModCamposDeUsuariosEntidadCajaActualizar, Nothing, True)

                ' Actualiza Logs (y Notifica si fue Grabado)
                If (oSistemaPreferencias.ParametroLogsDeCamposDeUsuario = True) Then
                    ' For the cash entity area, the marker receives 22003.
                    If (oSistemaPreferencias.ParametroLogsMantenerLogParaItemEliminados = True) Then
                        ' Indica 'Eliminado' y se guarda en log
                        SoporteChangeLog.AgregarChangeLog(oSistemaPreferencias.Empresa.Idempresa, AlroVio.SistemaPreferencias.UsuarioConectado.Usuario.Idusuario, iActivoItemID, enDBChangeLogArea.EntidadesYCuentas_Caja_CampoUsuario, enDBChangeLogAccionTipo.Eliminado_es, "##**n**##".Replace("n", CInt(enIdioma.HELPER_CHANGE_LOG_CAMPO_DE_USUARIO_ENTIDAD_CAJA_ELIMINADO_es).ToString) & " [" & oUsuarioCampos.NombreUsuarioCamposEntidadCajaMaster.Trim & "].", Nothing)

                        ' E.O.F.
                        Call Me._CDSEnviar(enCDS.ChangeLogActualizar, enDBChangeLogArea.EntidadesYCuentas_Caja_CampoUsuario, True)
                    Else
                        ' Se elimina de esta lista
                        SoporteChangeLog.EliminarChangeLogsParaItem(enDBChangeLogArea.EntidadesYCuentas_Caja_CampoUsuario, iActivoItemID, Nothing)

                        ' (llamar si hay cambios)
                        Call Me._CDSEnviar(enCDS.ChangeLogActualizar, enDBChangeLogArea.EntidadesYCuentas_Caja_CampoUsuario, True)
                    End If
                End If
            Catch ex As System.Exception
                ' Same error text composition as in the client variant.
                sError = System.Environment.NewLine & System.Environment.NewLine & TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
                ElviLin.AyudaPantalla.MostrarMensajeModal(Me, MitaVo.SoporteDeIdiomas.TomarTexto(CInt(enIdioma.HER_CAMPOS_USUARIOS_ELIMINAR)), MitaVo.SoporteDeIdiomas.TomarTextoConArgs(enIdioma.MSG_ERROR_ELIMINAR_CAMPOS_USUARIOS_1, sError), frmMsgBox.enMsgBoxTipo.OK, frmMsgBox.enMsgBoxBotones.Cerrar, String.Empty, String.Empty, String.Empty)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Supplier variant of the deletion.
    ''' </summary>
    Private Sub FormClosedEliminarProveedor()
        Dim iActivoItemID As Integer = -1
        Dim oSistemaPreferencias As EmpresaSeleccionada = Nothing
        Dim sError As String = String.Empty
        Dim oUsuarioCampos As UsuarioCamposProveedorMasterEntity = Nothing

        oSistemaPreferencias = AlroVio.SistemaPreferencias.EmpresaSeleccionada
        If CType(Me._frmActualPantalla, IPantallaStandard).ResultadoDePantalla = enResultadoDePantalla.Si Then
            oUsuarioCampos = CType(Me._frmActualPantalla.Tag, UsuarioCamposProveedorMasterEntity)
            iActivoItemID = oUsuarioCampos.IdusuarioCamposProveedorMaster

            Try
                Call SoporteCamposDeUsuarios.EliminarCampoDeUsuarionProveedor(oUsuarioCampos, Not oSistemaPreferencias.ParametroLogsMantenerLogParaItemEliminados)
                Call Me.ActualizarDataDelGridCampisUsuarios(False, -1)
                Call Me._CDSEnviar(enCDS.ModCamposDeUsuariosProveedorActualizar, Nothing, True)

                ' Actualiza Logs (y Notifica si fue Grabado)
                If (oSistemaPreferencias.ParametroLogsDeCamposDeUsuario = True) Then
                    ' For the supplier area, the marker receives 22004.
                    If (oSistemaPreferencias.ParametroLogsMantenerLogParaItemEliminados = True) Then
                        ' Indica 'Eliminado' y se guarda en log
                        SoporteChangeLog.AgregarChangeLog(oSistemaPreferencias.Empresa.Idempresa, AlroVio.SistemaPreferencias.UsuarioConectado.Usuario.Idusuario, iActivoItemID, enDBChangeLogArea.Proveedor_CampoUsuario, enDBChangeLogAccionTipo.Eliminado_es, "##**n**##".Replace("n", CInt(enIdioma.HELPER_CHANGE_LOG_CAMPO_DE_USUARIO_PROVEEDOR_ELIMINADO_es).ToString) & " [" & oUsuarioCampos.NombreUsuarioCamposProveedorMaster.Trim & "].", Nothing)

                        ' E.O.F.
                        Call Me._CDSEnviar(enCDS.ChangeLogActualizar, enDBChangeLogArea.Proveedor_CampoUsuario, True)
                    Else
                        ' Se elimina de esta lista
                        SoporteChangeLog.EliminarChangeLogsParaItem(enDBChangeLogArea.Proveedor_CampoUsuario, iActivoItemID, Nothing)

                        ' (llamar si hay cambios)
                        Call Me._CDSEnviar(enCDS.ChangeLogActualizar, enDBChangeLogArea.Proveedor_CampoUsuario, True)
                    End If
                End If
            Catch ex As System.Exception
                ' Same error text composition as in the client variant.
                sError = System.Environment.NewLine & System.Environment.NewLine & TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
                ElviLin.AyudaPantalla.MostrarMensajeModal(Me, MitaVo.SoporteDeIdiomas.TomarTexto(CInt(enIdioma.HER_CAMPOS_USUARIOS_ELIMINAR)), MitaVo.SoporteDeIdiomas.TomarTextoConArgs(enIdioma.MSG_ERROR_ELIMINAR_CAMPOS_USUARIOS_1, sError), frmMsgBox.enMsgBoxTipo.OK, frmMsgBox.enMsgBoxBotones.Cerrar, String.Empty, String.Empty, String.Empty)
            End Try
        End If
    End Sub
#End Region

#Region "Manejo Controles"
    ''' <summary>
    ''' Keeps the combo's 53-pixel side margins on every resize and resizes its title to match. The
    ''' grid's size is not changed here.
    ''' </summary>
    Private Sub _resize(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.cboArea.Width = Me.Width - (Me.cboArea.Left * 2) + 1
        Me._fondoDeControl.LlevarTextoTituloTamano(Me.cboArea)
    End Sub
    ''' <summary>
    ''' Every change of the active row can enable or disable Editar, Eliminar and logs and change
    ''' the 15-field check, so the tools are recomputed each time.
    ''' </summary>
    Private Sub _gridAfterRowActivate(ByVal sender As Object, ByVal e As System.EventArgs)
        Call Me.ActualizarHabilitacionYTooltipsParaHerramientas()
    End Sub
    ''' <summary>
    ''' Acts only when no secondary screen is open and no modifier key is held. Enter edits and
    ''' Delete asks for confirmation to delete, each only if the matching base flag from the last
    ''' tool refresh allows it. Other keys pass through unchanged.
    ''' </summary>
    Private Sub _gridAlarmasKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If Me.PlugInPantallaAbierta = False Then
            If e.Modifiers = Keys.None Then
                Select Case e.KeyCode
                    Case Keys.Enter
                        If Me.PermiteEditar = True Then
                            Call Me.ManejarCamposDeUsuariosEditar()
                        End If

                    Case Keys.Delete
                        If Me.PermiteEliminar = True Then
                            Call Me.ManejarCamposDeUsuariosEliminar()
                        End If

                End Select
            End If
        End If
    End Sub
    ''' <summary>
    ''' A double-click on a row follows the same rule as Enter: no open screen and Editar currently
    ''' permitted.
    ''' </summary>
    Private Sub _gridDoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs)
        If Me.PlugInPantallaAbierta = False Then
            If Me.PermiteEditar = True Then
                Call Me.ManejarCamposDeUsuariosEditar()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ignores changes made before construction ends. After that, it takes the new area from the
    ''' selected item's ItemID and reloads with (False, -1). False matters here: the active row
    ''' still holds the previous area's entity type, and reselection would cast its Tag to the new
    ''' type.
    ''' </summary>
    Private Sub _cboAreaOnSelectedItemChanged(ByVal sender As MimeNix.GTComboBoxDropDownList, ByVal item As RalvoNia.SimpleItem)
        If Me.EsInicializar = True Then
            'Actualizar variables globales
            Me._areaCamposDeUsuarios = CType(Me.cboArea.SelectedItem.ItemID, enAreaCamposDeUsuarios)

            'Actualizar datos
            Call Me.ActualizarDataDelGridCampisUsuarios(False, -1)
        End If
    End Sub
#End Region

#Region "GridCampisUsuarios"
    ''' <summary>
    ''' Builds an UltraDataSource with five string columns and grid columns keyed by the same
    ''' constants, so values and layout are matched by key. IsLoading is held True so tool refreshes
    ''' wait until the columns exist. Only Nombre, Notas and EsRequerido go into the column
    ''' selector.
    ''' </summary>
    Private Sub InicializarGridColumnasCamposUsuarios()
        Dim oColumnaTmp As Infragistics.Win.UltraWinGrid.UltraGridColumn = Nothing
        Dim oUltraDataSource As Infragistics.Win.UltraWinDataSource.UltraDataSource = Nothing
        Dim oBand As Infragistics.Win.UltraWinGrid.UltraGridBand = Me._grdCamposUsuarios.DisplayLayout.Bands(0)

        Me.IsLoading = True

        ' Retiror todos los campos agregados
        Me._selectorColumnaCamposUsuarios.Clear()

        ' The selector from InicializarGrids is cleared and replaced, so a repeated call starts
        ' from an empty selector.
        Me._selectorColumnaCamposUsuarios = New SelectorColumna(Me._grdCamposUsuarios)

        ' Crear DataSource
        oUltraDataSource = New Infragistics.Win.UltraWinDataSource.UltraDataSource
        ' The data source is attached before the init blocks, and its columns are added inside
        ' them.
        Me._grdCamposUsuarios.DataSource = oUltraDataSource
        Me._grdCamposUsuarios.BeginInit()
        ' Columns are added in a fixed order, and that order decides which oArrayRow slot fills
        ' which column during a reload: slot 0 is the sequence, slot 4 is the deleted flag. Every
        ' column is a string, so sequence and flags are stored as text.
        oUltraDataSource.BeginInit()

        ' Agregar datos a DataSource
        oUltraDataSource.Band.Columns.Add(COL_NroSecuencia, GetType(System.String))
        oUltraDataSource.Band.Columns.Add(COL_Nombre, GetType(System.String))
        oUltraDataSource.Band.Columns.Add(COL_Notas, GetType(System.String))
        oUltraDataSource.Band.Columns.Add(COL_EsRequerido, GetType(System.String))
        oUltraDataSource.Band.Columns.Add(COL_EsBorrado, GetType(System.String))

        ' AddColumn(s)
        oColumnaTmp = New Infragistics.Win.UltraWinGrid.UltraGridColumn(COL_NroSecuencia)
        ' The NroSecuencia column is fixed at 80 pixels, centred, and first in the visible order.
        oColumnaTmp.Header.VisiblePosition = 0
        oColumnaTmp.Header.Appearance.TextHAlign = Infragistics.Win.HAlign.Center
        oColumnaTmp.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center

        ' Asignar una propiedad FIJA de ancho para el campo
        oColumnaTmp.Width = 80
        oColumnaTmp.MaxWidth = 80
        oColumnaTmp.MinWidth = 80
        oColumnaTmp.LockedWidth = True
        oBand.Columns.AddRange(New Object() {oColumnaTmp})

        'Nombre
        oColumnaTmp = New Infragistics.Win.UltraWinGrid.UltraGridColumn(COL_Nombre)
        ' Nombre can shrink to 20 pixels but has no maximum width, and it also feeds the scroll
        ' tips.
        oColumnaTmp.Header.VisiblePosition = 1
        oColumnaTmp.Width = 100
        oColumnaTmp.MinWidth = 20
        oBand.Columns.AddRange(New Object() {oColumnaTmp})
        'Manejar el SELECTOR DE COLUMNAS
        Me._selectorColumnaCamposUsuarios.AddGridColumnToSelector(oColumnaTmp.Key, String.Empty)
        'Asignar columna para 'ScrollToolTips'
        Me._grdCamposUsuarios.DisplayLayout.Bands(0).ScrollTipField = oColumnaTmp.Key

        'Notas
        oColumnaTmp = New Infragistics.Win.UltraWinGrid.UltraGridColumn(COL_Notas)
        oColumnaTmp.Header.VisiblePosition = 2
        oColumnaTmp.Width = 100
        oColumnaTmp.MinWidth = 20
        oBand.Columns.AddRange(New Object() {oColumnaTmp})
        'Manejar el SELECTOR DE COLUMNAS
        Me._selectorColumnaCamposUsuarios.AddGridColumnToSelector(oColumnaTmp.Key, String.Empty)

        'Es Requerido
        oColumnaTmp = New Infragistics.Win.UltraWinGrid.UltraGridColumn(COL_EsRequerido)
        ' EsRequerido is capped at 90 pixels.
        oColumnaTmp.Header.VisiblePosition = 3
        oColumnaTmp.Width = 90
        oColumnaTmp.MaxWidth = 90
        oColumnaTmp.MinWidth = 20
        oBand.Columns.AddRange(New Object() {oColumnaTmp})
        'Manejar el SELECTOR DE COLUMNAS
        Me._selectorColumnaCamposUsuarios.AddGridColumnToSelector(oColumnaTmp.Key, String.Empty)

        'Es borrado
        oColumnaTmp = New Infragistics.Win.UltraWinGrid.UltraGridColumn(COL_EsBorrado)
        oColumnaTmp.Header.VisiblePosition = 4
        oColumnaTmp.Width = 70
        oColumnaTmp.MaxWidth = 70
        oColumnaTmp.MinWidth = 20
        ' Hidden at start. ManejarCamposDeUsuariosMostrarEliminados shows it only while deleted
        ' rows are listed.
        oColumnaTmp.Hidden = True
        oBand.Columns.AddRange(New Object() {oColumnaTmp})
        'No se agrega al Seleccionar porque es una grilla se manipula desde el botón EliminadosChecked

        oUltraDataSource.EndInit()
        Me._grdCamposUsuarios.EndInit()

        ' Loading ends here, so later row activations refresh the tools again.
        Me.IsLoading = False
    End Sub
    'Esta función es siempre llamada desde la grilla y requiere control para Grid Watch en Select All
    Private Sub ActualizarDataDelGridCampisUsuarios(ByVal bEvitarReseleccionarActivo As Boolean, Optional ByVal iActivoItemID As Integer = -1)
        ' Refills the grid for the current area, then picks the active row. (True, 42) activates
        ' the row with id 42. (True, -1) keeps the id of the row active before the reload. (False,
        ' -1) activates the first row. A wanted id that is no longer listed also falls back to the
        ' first row. An empty result leaves no active row, and the tools then report an empty
        ' grid.
        Dim oUsuarioCamposCliente As UsuarioCamposClienteMasterEntity = Nothing
        Dim oUsuarioCamposClienteCollection As UsuarioCamposClienteMasterCollection = Nothing
        Dim oUsuarioCamposEmpresa As UsuarioCamposEmpresaMasterEntity = Nothing
        Dim oUsuarioCamposEmpresaCollection As UsuarioCamposEmpresaMasterCollection = Nothing
        Dim oUsuarioCamposEntidadBanco As UsuarioCamposEntidadBancoMasterEntity = Nothing
        Dim oUsuarioCamposEntidadBancoCollection As UsuarioCamposEntidadBancoMasterCollection = Nothing
        Dim oUsuarioCamposEntidadCaja As UsuarioCamposEntidadCajaMasterEntity = Nothing
        Dim oUsuarioCamposEntidadCajaCollection As UsuarioCamposEntidadCajaMasterCollection = Nothing
        Dim oUsuarioCamposProveedor As UsuarioCamposProveedorMasterEntity = Nothing
        Dim oUsuarioCamposProveedorCollection As UsuarioCamposProveedorMasterCollection = Nothing

        ' The array has five slots, 0 to 4, one for each data source column. It is reused for
        ' every entity, and each slot is rewritten per entity.
        Dim oArrayRow(4) As Object
        Dim oRow As Infragistics.Win.UltraWinGrid.UltraGridRow = Nothing
        Dim oRowActivo As Infragistics.Win.UltraWinGrid.UltraGridRow = Nothing

        Dim oEmpresa As EmpresaEntity = Nothing
        Dim oEmpresaSeleccionada As EmpresaSeleccionada = Nothing
        Dim oUsuarioConectado As AlroVio.UsuarioConectado = Nothing
        Dim oUsuario As UsuarioEntity = Nothing

        'Deshabilitar el grid
        Me.IsLoading = True

        'Solo Cuando ActualizarDatos viene de actualización de la Pantalla esto es VERDADERO (todos los demás el iActivoItemID <0  y bEvitarReseleccionarActivo =Falso)
        If bEvitarReseleccionarActivo = True Then
            ' The Tag cast uses the area current at call time, so callers pass False right after
            ' an area switch, as the combo handler does. An explicit id of zero or more takes
            ' precedence over the current row. The cast sits inside the If body, so it runs only
            ' when a row is active.
            Select Case Me._areaCamposDeUsuarios
                Case enAreaCamposDeUsuarios.Cliente
                    If ((Not Me._grdCamposUsuarios.ActiveRow Is Nothing) And iActivoItemID < 0) Then
                        iActivoItemID = DirectCast(DirectCast(Me._grdCamposUsuarios.ActiveRow, Infragistics.Shared.SubObjectBase).Tag, UsuarioCamposClienteMasterEntity).IdusuarioCamposClienteMaster
                    End If

                Case enAreaCamposDeUsuarios.Empresa
                    If ((Not Me._grdCamposUsuarios.ActiveRow Is Nothing) And iActivoItemID < 0) Then
                        iActivoItemID = DirectCast(DirectCast(Me._grdCamposUsuarios.ActiveRow, Infragistics.Shared.SubObjectBase).Tag, UsuarioCamposEmpresaMasterEntity).IdusuarioCamposEmpresaMaster
                    End If

                Case enAreaCamposDeUsuarios.EntidadesYCuentas_Bancos
                    If ((Not Me._grdCamposUsuarios.ActiveRow Is Nothing) And iActivoItemID < 0) Then
                        iActivoItemID = DirectCast(DirectCast(Me._grdCamposUsuarios.ActiveRow, Infragistics.Shared.SubObjectBase).Tag, UsuarioCamposEntidadBancoMasterEntity).IdusuarioCamposEntidadBancoMaster
                    End If

                Case enAreaCamposDeUsuarios.EntidadesYCuentas_Caja
                    If ((Not Me._grdCamposUsuarios.ActiveRow Is Nothing) And iActivoItemID < 0) Then
                        iActivoItemID = DirectCast(DirectCast(Me._grdCamposUsuarios.ActiveRow, Infragistics.Shared.SubObjectBase).Tag, UsuarioCamposEntidadCajaMasterEntity).IdusuarioCamposEntidadCajaMaster
                    End If

                Case enAreaCamposDeUsuarios.Proveedores
                    If ((Not Me._grdCamposUsuarios.ActiveRow Is Nothing) And iActivoItemID < 0) Then
                        iActivoItemID = DirectCast(DirectCast(Me._grdCamposUsuarios.ActiveRow, Infragistics.Shared.SubObjectBase).Tag, UsuarioCamposProveedorMasterEntity).IdusuarioCamposProveedorMaster
                    End If

            End Select
        End If

        ' Recupera Usuario-Empresa-Idioma
        oEmpresaSeleccionada = AlroVio.SistemaPreferencias.EmpresaSeleccionada
        ' Only the company id is used below, and the company area's query ignores it.
        oEmpresa = AlroVio.SistemaPreferencias.EmpresaSeleccionada.Empresa
        oUsuarioConectado = AlroVio.SistemaPreferencias.UsuarioConectado
        oUsuario = AlroVio.SistemaPreferencias.UsuarioConectado.Usuario

        ' Recuperar la lista de cuentas de usuarios
        Select Case Me._areaCamposDeUsuarios
            Case enAreaCamposDeUsuarios.Cliente
                ' The show-deleted state decides whether deleted fields are included in every
                ' area's query.
                oUsuarioCamposClienteCollection = SoporteCamposDeUsuarios.ObtenerCamposDeUsuariosCliente(oEmpresa.Idempresa, Me._bMostrarEliminadosChecked)

            Case enAreaCamposDeUsuarios.Empresa
                oUsuarioCamposEmpresaCollection = SoporteCamposDeUsuarios.ObtenerCamposDeUsuariosEmpresa(Me._bMostrarEliminadosChecked)

            Case enAreaCamposDeUsuarios.EntidadesYCuentas_Bancos
                oUsuarioCamposEntidadBancoCollection = SoporteCamposDeUsuarios.ObtenerCamposDeUsuariosEntidadBanco(oEmpresa.Idempresa, Me._bMostrarEliminadosChecked)

            Case enAreaCamposDeUsuarios.EntidadesYCuentas_Caja
                oUsuarioCamposEntidadCajaCollection = SoporteCamposDeUsuarios.ObtenerCamposDeUsuariosEntidadCaja(oEmpresa.Idempresa, Me._bMostrarEliminadosChecked)

            Case enAreaCamposDeUsuarios.Proveedores
                oUsuarioCamposProveedorCollection = SoporteCamposDeUsuarios.ObtenerCamposDeUsuariosProveedor(oEmpresa.Idempresa, Me._bMostrarEliminadosChecked)

        End Select

        'Actualizar la info en el grid
        Me._grdCamposUsuarios.BeginUpdate()

        'Limpia lista
        DirectCast(Me._grdCamposUsuarios.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Clear()

        ' The five branches fill rows the same way and differ only in entity type and property
        ' names.
        Select Case Me._areaCamposDeUsuarios
            Case enAreaCamposDeUsuarios.Cliente
                ' Deleted fields show "-" as their sequence and get -1 as the sequence cell Tag;
                ' others show the sequence as text and keep the number in the cell Tag. Example:
                ' sequence 3 shows "3" with Tag 3, while a deleted field shows "-" with Tag -1.
                ' Empty or null notes show "-", and the flags pass through
                ' ObtenerBooleanComoString.
                For Each oUsuarioCamposCliente In oUsuarioCamposClienteCollection
                    'Inicializar CELLS para evitar datos obsoletos
                    If oUsuarioCamposCliente.EsBorradoUsuarioCamposClienteMaster Then
                        oArrayRow(0) = "-"
                    Else
                        oArrayRow(0) = oUsuarioCamposCliente.SecuenciaUsuarioCamposClienteMaster.ToString
                    End If
                    oArrayRow(1) = oUsuarioCamposCliente.NombreUsuarioCamposClienteMaster
                    If oUsuarioCamposCliente.TestCurrentFieldValueForNull(UsuarioCamposClienteMasterFieldIndex.NotasUsuarioCamposClienteMaster) Or oUsuarioCamposCliente.NotasUsuarioCamposClienteMaster.Length = 0 Then
                        oArrayRow(2) = "-"
                    Else
                        oArrayRow(2) = oUsuarioCamposCliente.NotasUsuarioCamposClienteMaster
                    End If
                    oArrayRow(3) = AyudaGeneral.ObtenerBooleanComoString(oUsuarioCamposCliente.EsRequeridoUsuarioCamposClienteMaster)
                    oArrayRow(4) = AyudaGeneral.ObtenerBooleanComoString(oUsuarioCamposCliente.EsBorradoUsuarioCamposClienteMaster)

                    'Se agrega al Final, mantener el código siguiente así
                    DirectCast(Me._grdCamposUsuarios.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Add(oArrayRow)
                    ' Takes the last grid row as the row just added. This depends on the grid
                    ' listing rows in data-source order while it is being filled.
                    oRow = Me._grdCamposUsuarios.Rows(Me._grdCamposUsuarios.Rows.Count - 1)

                    'Agregar tag
                    oRow.Tag = oUsuarioCamposCliente

                    'Agregar tag por columna 
                    If oUsuarioCamposCliente.EsBorradoUsuarioCamposClienteMaster Then
                        oRow.Cells(Me.COL_NroSecuencia).Tag = -1
                    Else
                        oRow.Cells(Me.COL_NroSecuencia).Tag = oUsuarioCamposCliente.SecuenciaUsuarioCamposClienteMaster
                    End If

                    'RowActivo
                    If oUsuarioCamposCliente.IdusuarioCamposClienteMaster = iActivoItemID Then oRowActivo = oRow
                Next

            ' Company branch, with the same cell and Tag mapping as the client branch.
            Case enAreaCamposDeUsuarios.Empresa
                For Each oUsuarioCamposEmpresa In oUsuarioCamposEmpresaCollection
                    'Inicializar CELLS para evitar datos obsoletos
                    If oUsuarioCamposEmpresa.EsBorradoUsuarioCamposEmpresaMaster Then
                        oArrayRow(0) = "-"
                    Else
                        oArrayRow(0) = oUsuarioCamposEmpresa.SecuenciaUsuarioCamposEmpresaMaster.ToString
                    End If
                    oArrayRow(1) = oUsuarioCamposEmpresa.NombreUsuarioCamposEmpresaMaster
                    If oUsuarioCamposEmpresa.TestCurrentFieldValueForNull(UsuarioCamposEmpresaMasterFieldIndex.NotasUsuarioCamposEmpresaMaster) Or oUsuarioCamposEmpresa.NotasUsuarioCamposEmpresaMaster.Length = 0 Then
                        oArrayRow(2) = "-"
                    Else
                        oArrayRow(2) = oUsuarioCamposEmpresa.NotasUsuarioCamposEmpresaMaster
                    End If
                    oArrayRow(3) = AyudaGeneral.ObtenerBooleanComoString(oUsuarioCamposEmpresa.EsRequeridoUsuarioCamposEmpresaMaster)
                    oArrayRow(4) = AyudaGeneral.ObtenerBooleanComoString(oUsuarioCamposEmpresa.EsBorradoUsuarioCamposEmpresaMaster)

                    'Se agrega al Final, mantener el código siguiente así
                    DirectCast(Me._grdCamposUsuarios.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Add(oArrayRow)
                    oRow = Me._grdCamposUsuarios.Rows(Me._grdCamposUsuarios.Rows.Count - 1)

                    'Agregar tag
                    oRow.Tag = oUsuarioCamposEmpresa

                    'Agregar tag por columna 
                    If oUsuarioCamposEmpresa.EsBorradoUsuarioCamposEmpresaMaster Then
                        oRow.Cells(Me.COL_NroSecuencia).Tag = -1
                    Else
                        oRow.Cells(Me.COL_NroSecuencia).Tag = oUsuarioCamposEmpresa.SecuenciaUsuarioCamposEmpresaMaster
                    End If

                    'RowActivo
                    If oUsuarioCamposEmpresa.IdusuarioCamposEmpresaMaster = iActivoItemID Then oRowActivo = oRow
                Next

            ' Bank entity branch, with the same cell and Tag mapping.
            Case enAreaCamposDeUsuarios.EntidadesYCuentas_Bancos
                For Each oUsuarioCamposEntidadBanco In oUsuarioCamposEntidadBancoCollection
                    'Inicializar CELLS para evitar datos obsoletos
                    If oUsuarioCamposEntidadBanco.EsBorradoUsuarioCamposEntidadBancoMaster Then
                        oArrayRow(0) = "-"
                    Else
                        oArrayRow(0) = oUsuarioCamposEntidadBanco.SecuenciaUsuarioCamposEntidadBancoMaster.ToString
                    End If
                    oArrayRow(1) = oUsuarioCamposEntidadBanco.NombreUsuarioCamposEntidadBancoMaster
                    If oUsuarioCamposEntidadBanco.TestCurrentFieldValueForNull(UsuarioCamposEntidadBancoMasterFieldIndex.NotasUsuarioCamposEntidadBancoMaster) Or oUsuarioCamposEntidadBanco.NotasUsuarioCamposEntidadBancoMaster.Length = 0 Then
                        oArrayRow(2) = "-"
                    Else
                        oArrayRow(2) = oUsuarioCamposEntidadBanco.NotasUsuarioCamposEntidadBancoMaster
                    End If
                    oArrayRow(3) = AyudaGeneral.ObtenerBooleanComoString(oUsuarioCamposEntidadBanco.EsRequeridoUsuarioCamposEntidadBancoMaster)
                    oArrayRow(4) = AyudaGeneral.ObtenerBooleanComoString(oUsuarioCamposEntidadBanco.EsBorradoUsuarioCamposEntidadBancoMaster)

                    'Se agrega al Final, mantener el código siguiente así
                    DirectCast(Me._grdCamposUsuarios.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Add(oArrayRow)
                    oRow = Me._grdCamposUsuarios.Rows(Me._grdCamposUsuarios.Rows.Count - 1)

                    'Agregar tag
                    oRow.Tag = oUsuarioCamposEntidadBanco

                    'Agregar tag por columna 
                    If oUsuarioCamposEntidadBanco.EsBorradoUsuarioCamposEntidadBancoMaster Then
                        oRow.Cells(Me.COL_NroSecuencia).Tag = -1
                    Else
                        oRow.Cells(Me.COL_NroSecuencia).Tag = oUsuarioCamposEntidadBanco.SecuenciaUsuarioCamposEntidadBancoMaster
                    End If

                    'RowActivo
                    If oUsuarioCamposEntidadBanco.IdusuarioCamposEntidadBancoMaster = iActivoItemID Then oRowActivo = oRow
                Next

            ' Cash entity branch, with the same cell and Tag mapping.
            Case enAreaCamposDeUsuarios.EntidadesYCuentas_Caja
                For Each oUsuarioCamposEntidadCaja In oUsuarioCamposEntidadCajaCollection
                    'Inicializar CELLS para evitar datos obsoletos
                    If oUsuarioCamposEntidadCaja.EsBorradoUsuarioCamposEntidadCajaMaster Then
                        oArrayRow(0) = "-"
                    Else
                        oArrayRow(0) = oUsuarioCamposEntidadCaja.SecuenciaUsuarioCamposEntidadCajaMaster.ToString
                    End If
                    oArrayRow(1) = oUsuarioCamposEntidadCaja.NombreUsuarioCamposEntidadCajaMaster
                    If oUsuarioCamposEntidadCaja.TestCurrentFieldValueForNull(UsuarioCamposEntidadCajaMasterFieldIndex.NotasUsuarioCamposEntidadCajaMaster) Or oUsuarioCamposEntidadCaja.NotasUsuarioCamposEntidadCajaMaster.Length = 0 Then
                        oArrayRow(2) = "-"
                    Else
                        oArrayRow(2) = oUsuarioCamposEntidadCaja.NotasUsuarioCamposEntidadCajaMaster
                    End If
                    oArrayRow(3) = AyudaGeneral.ObtenerBooleanComoString(oUsuarioCamposEntidadCaja.EsRequeridoUsuarioCamposEntidadCajaMaster)
                    oArrayRow(4) = AyudaGeneral.ObtenerBooleanComoString(oUsuarioCamposEntidadCaja.EsBorradoUsuarioCamposEntidadCajaMaster)

                    'Se agrega al Final, mantener el código siguiente así
                    DirectCast(Me._grdCamposUsuarios.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Add(oArrayRow)
                    oRow = Me._grdCamposUsuarios.Rows(Me._grdCamposUsuarios.Rows.Count - 1)

                    'Agregar tag
                    oRow.Tag = oUsuarioCamposEntidadCaja

                    'Agregar tag por columna 
                    If oUsuarioCamposEntidadCaja.EsBorradoUsuarioCamposEntidadCajaMaster Then
                        oRow.Cells(Me.COL_NroSecuencia).Tag = -1
                    Else
                        oRow.Cells(Me.COL_NroSecuencia).Tag = oUsuarioCamposEntidadCaja.SecuenciaUsuarioCamposEntidadCajaMaster
                    End If

                    'RowActivo
                    If oUsuarioCamposEntidadCaja.IdusuarioCamposEntidadCajaMaster = iActivoItemID Then oRowActivo = oRow
                Next

            ' Supplier branch, with the same cell and Tag mapping.
            Case enAreaCamposDeUsuarios.Proveedores
                For Each oUsuarioCamposProveedor In oUsuarioCamposProveedorCollection
                    'Inicializar CELLS para evitar datos obsoletos
                    If oUsuarioCamposProveedor.EsBorradoUsuarioCamposProveedorMaster Then
                        oArrayRow(0) = "-"
                    Else
                        oArrayRow(0) = oUsuarioCamposProveedor.SecuenciaUsuarioCamposProveedorMaster.ToString
                    End If
                    oArrayRow(1) = oUsuarioCamposProveedor.NombreUsuarioCamposProveedorMaster
                    If oUsuarioCamposProveedor.TestCurrentFieldValueForNull(UsuarioCamposProveedorMasterFieldIndex.NotasUsuarioCamposProveedorMaster) Or oUsuarioCamposProveedor.NotasUsuarioCamposProveedorMaster.Length = 0 Then
                        oArrayRow(2) = "-"
                    Else
                        oArrayRow(2) = oUsuarioCamposProveedor.NotasUsuarioCamposProveedorMaster
                    End If
                    oArrayRow(3) = AyudaGeneral.ObtenerBooleanComoString(oUsuarioCamposProveedor.EsRequeridoUsuarioCamposProveedorMaster)
                    oArrayRow(4) = AyudaGeneral.ObtenerBooleanComoString(oUsuarioCamposProveedor.EsBorradoUsuarioCamposProveedorMaster)

                    'Se agrega al Final, mantener el código siguiente así
                    DirectCast(Me._grdCamposUsuarios.DataSource, Infragistics.Win.UltraWinDataSource.UltraDataSource).Rows.Add(oArrayRow)
                    oRow = Me._grdCamposUsuarios.Rows(Me._grdCamposUsuarios.Rows.Count - 1)

                    'Agregar tag
                    oRow.Tag = oUsuarioCamposProveedor

                    'Agregar tag por columna 
                    If oUsuarioCamposProveedor.EsBorradoUsuarioCamposProveedorMaster Then
                        oRow.Cells(Me.COL_NroSecuencia).Tag = -1
                    Else
                        oRow.Cells(Me.COL_NroSecuencia).Tag = oUsuarioCamposProveedor.SecuenciaUsuarioCamposProveedorMaster
                    End If

                    'RowActivo
                    If oUsuarioCamposProveedor.IdusuarioCamposProveedorMaster = iActivoItemID Then oRowActivo = oRow
                Next

        End Select

        ' The active row is set after EndUpdate so it refers to the rebuilt rows. Any
        ' AfterRowActivate raised here finds IsLoading still True and skips its refresh, which is
        ' why the tools are refreshed explicitly once loading ends.
        Me._grdCamposUsuarios.EndUpdate()
        If Not (oRowActivo Is Nothing) Then
            Me._grdCamposUsuarios.ActiveRow = oRowActivo
        Else
            ' Falls back to the first row when the wanted id was not found, and leaves no active
            ' row when the grid is empty.
            If Me._grdCamposUsuarios.Rows.Count > 0 Then Me._grdCamposUsuarios.ActiveRow = Me._grdCamposUsuarios.Rows(0)
        End If

        'Habilitar el grid
        Me.IsLoading = False

        ' The first tool refresh that sees the new rows and the new active row.
        Call Me.ActualizarHabilitacionYTooltipsParaHerramientas()

        Me.Invalidate()
    End Sub
#End Region

#Region "Miembros de datos"
    ''' <summary>
    ''' Tool keys identify the tools in the toolbar. They are used for registration, for state
    ''' updates, for dispatch in HerramientaActivada, and for the Checked lookup of the show-deleted
    ''' state button.
    ''' </summary>
    Private Const HER_CamposDeUsuariosAgregar As String = "btnCamposDeUsuariosAgregar"
    Private Const HER_CamposDeUsuariosEditar As String = "btnCamposDeUsuariosEditar"
    Private Const HER_CamposDeUsuariosEliminar As String = "btnCamposDeUsuariosEliminar"
    Private Const HER_CamposDeUsuarioVisualizarLogs As String = "btnCamposDeUsuarioVisualizarLogs"
    Private Const HER_CamposDeUsuariosMostrarEliminados As String = "btnCamposDeUsuariosMostrarEliminados"

    ''' <summary>
    ''' Created in InicializarGrids; its data source is replaced only by
    ''' InicializarGridColumnasCamposUsuarios.
    ''' </summary>
    Private _grdCamposUsuarios As Infragistics.Win.UltraWinGrid.UltraGrid = Nothing
    Private _selectorColumnaCamposUsuarios As SelectorColumna = Nothing
    ''' <summary>
    ''' Column keys are shared by the data source columns, the grid columns, the captions, the
    ''' selector and cell lookups such as the sequence Tag, so renaming one means renaming it
    ''' everywhere.
    ''' </summary>
    Private Const COL_NroSecuencia As String = "colNroSecuencia"
    Private Const COL_Nombre As String = "colNombre"
    Private Const COL_Notas As String = "colNotas"
    Private Const COL_EsRequerido As String = "colEsRequerido"
    Private Const COL_EsBorrado As String = "colEsBorrado"
    Private _fondoDeControl As BackgroundSkinPlugIn = Nothing
    ''' <summary>
    ''' Mirrors the show-deleted toggle. It is read by every area query in the reload and by the
    ''' toggle's tooltip.
    ''' </summary>
    Private _bMostrarEliminadosChecked As Boolean = False

    ''' <summary>
    ''' The single open secondary form, or Nothing when none is open. _FormClosed disposes it and
    ''' clears it.
    ''' </summary>
    Private _frmActualPantalla As System.Windows.Forms.Form = Nothing
    ''' <summary>
    ''' The action the current form was opened for; _FormClosed chooses its post-close work from it.
    ''' </summary>
    Private _actualPantallaAccion As enActualPantallaAccion = enActualPantallaAccion.Nada
    ''' <summary>
    ''' The current area. It is set by InicializarAreas and by the combo handler, and read by every
    ''' area Select Case here. None of those has a Case Else, so a value outside the five areas
    ''' would make them do nothing.
    ''' </summary>
    Private _areaCamposDeUsuarios As enAreaCamposDeUsuarios = enAreaCamposDeUsuarios.Cliente

    ''' <summary>
    ''' Nada is the starting value. VisualizarLogs has no post-close handling beyond the common
    ''' cleanup.
    ''' </summary>
    Private Enum enActualPantallaAccion As Integer
        Nada = 0
        Agregar = 1
        Editar = 2
        Eliminar = 3
        VisualizarLogs = 4
    End Enum

    ''' <summary>
    ''' Ids de los textos (SoporteDeIdiomas.TomarTexto) de este plug-in: 4214 es el del menu,
    ''' 140xx y 120xx los generales que usan los demas plug-ins, 220xx los del registro de cambios,
    ''' 222xx herramientas, 224xx titulos, 234xx tooltips y 236xx mensajes de los campos de usuarios.
    ''' </summary>
    Private Enum enIdioma As Integer
        GT_CAMPOS_USUARIOS_HEADER = 4214
        GT_GENERAL_ESTA_ELIMINADO_CAPTION = 12000
        CAMPOS_COMENTARIOS = 12014
        CAMPOS_NOMBRE = 12015
        HER_PLUGIN_PANTALLA_YA_ABIERTA_MSG = 14000
        HER_NO_HAY_ELEMENTOS_EN_LA_GRILLA_MSG = 14001
        HER_NO_HAY_ELTO_SELEC_MSG = 14002
        HER_ELEMENTO_ELIMINADO_NO_PUEDE_EDITAR_ELIMINAR_MSG = 14003
        ''' <summary>
        ''' These five ids are placed into the marker of the change-log text by the
        ''' FormClosedEliminar methods, one per area.
        ''' </summary>
        HELPER_CHANGE_LOG_CAMPO_DE_USUARIO_CLIENTE_ELIMINADO_es = 22000
        HELPER_CHANGE_LOG_CAMPO_DE_USUARIO_EMPRESA_ELIMINADO_es = 22001
        HELPER_CHANGE_LOG_CAMPO_DE_USUARIO_ENTIDAD_BANCO_ELIMINADO_es = 22002
        HELPER_CHANGE_LOG_CAMPO_DE_USUARIO_ENTIDAD_CAJA_ELIMINADO_es = 22003
        HELPER_CHANGE_LOG_CAMPO_DE_USUARIO_PROVEEDOR_ELIMINADO_es = 22004
        GT_CAMPOS_USUARIOS_AGREGAR_TT_GEN = 22200
        HER_CAMPOS_USUARIOS_EDITAR = 22201
        HER_CAMPOS_USUARIOS_ELIMINAR = 22202
        HER_CAMPOS_USUARIOS_VISUALIZAR_LOG = 22204
        HER_CAMPOS_USUARIOS_MOSTRAR_ELTOS_ELIMINADOS_CHECKED = 22205
        HER_CAMPOS_USUARIOS_MOSTRAR_ELTOS_ELIMINADOS_UNCHECKED = 22206
        GT_ELEMENTO_ESTA_ELIMINADO_MSG = 22207
        GT_CAMPOS_USUARIOS_ES_REQUERIDO_CAPTION = 22400
        GT_CAMPOS_USUARIOS_NROSEQ_CAPTION = 22401
        CONFIGURACION_CAMPOS_DE_USUARIOS_SELECCIONAR_AREA = 22402
        GT_CAMPOS_USUARIOS_NROSEQ_TOOLTIP = 23400
        GT_CAMPOS_USUARIOS_NOMBRE_TOOLTIP = 23401
        GT_CAMPOS_USUARIOS_NOTA_TOOLTIP = 23402
        GT_CAMPOS_USUARIOS_ES_REQUERIDO_TOOLTIP = 23403
        GT_CAMPOS_USUARIOS_ESTA_ELIMINADO_TOOLTIP = 23404
        GT_CAMPOS_USUARIOS_AGREGAR_TT_DETERMINAR = 23405
        MSG_CONFIRMAR_ELIMINAR_CAMPOS_USUARIOS_1 = 23601
        MSG_ERROR_ELIMINAR_CAMPOS_USUARIOS_1 = 23602
    End Enum

    ''' <summary>
    ''' Ids de los textos con los nombres de las areas del combo: los de los menus de clientes (4205),
    ''' proveedores (4206) y empresas (4209); bancos y cajas tienen los suyos en el rango 224xx.
    ''' </summary>
    Private NotInheritable Class enHelp
        ''' <summary>
        ''' Each value is passed to LlevarIdiomaIDyNombre both as the item's text id and as the key
        ''' of its translated name.
        ''' </summary>
        Public Enum enPlugIn As Integer
            Cliente = 4205
            Proveedores = 4206
            Empresa = 4209
            EntidadesYCuentas_Bancos = 22403
            EntidadesYCuentas_Caja = 22404
        End Enum
    End Class
#End Region

End Class
