Public Class frmGrupoDeUsuarioAgregarEditarVisualizar
    Inherits ElviLin.frmBase

    Private _grupoUsuario As CysaTo.EntityClasses.UsuarioGrupoEntity = Nothing

#Region "Constructor"

    'Constructor que se usa para Agregar 
    Public Sub New(ByVal modoPantalla As DorraVik.IBackgroundSkinBase.enModoPantalla)
        ' Add mode starts with no group; Agregar later creates the entity and stores it in
        ' _grupoUsuario.
        Me.New(modoPantalla, Nothing)
    End Sub

    'Constructor que se usa para agregar, editar, visualizar
    Public Sub New(ByVal modoPantalla As DorraVik.IBackgroundSkinBase.enModoPantalla, _
                   ByVal grupoUsuario As CysaTo.EntityClasses.UsuarioGrupoEntity)
        ' Llamada necesaria para el Diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

        'Guardo el modo y el usuario
        ModoPantalla = modoPantalla
        ' Nothing here means add mode. Edit and view modes expect an existing group, because
        ' Validar and Editar read its ID and collections.
        _grupoUsuario = grupoUsuario

        'Llamo al resto de los métodos que inicializan componentes de la pantalla, para mantener un orden 
        'al crearla (primero se tocan propiedades que son para toda la pantalla y luego se tocan los componentes).
        InicializarPantalla()
        ' This order matters. InicializarControlesPosicion places clbPermisos below txtNotas using
        ' the height set here, so running the steps in another order would overlap the controls.
        InicializarControlesPresentacionVisual()
        InicializarControlesPosicion()
        InicializarCamposTitulos()
        InicializarEventosDePantalla()
        ' Filling the controls comes before InicializarValidacion, so the validators are
        ' registered against controls that already hold the group's values.
        InicializarControles()
        InicializarValidacion()

        'Indico que la pantalla fue creada e inicializada
        EsInitializado = True
    End Sub

#End Region

#Region "Inicializaciones de la Pantalla"

    ''' <summary>
    ''' Settings that apply to the whole screen. The header title and icon depend on the mode, and
    ''' any other mode leaves them unset.
    ''' </summary>
    Private Sub InicializarPantalla()
        'Para todos los modos

        'No permito cambiar el tamaño de la pantalla
        PermiteCambiarTamano = False

        'Permito cerrar la pantalla
        PermiteCerrar = True

        'Inicializo la apariencia
        PantallaBackgroundPaint = New DorraVik.BackgroundSkinPantellaStandard

        'Modificaciones al modo de pantalla
        Select Case ModoPantalla
            Case DorraVik.IBackgroundSkinBase.enModoPantalla.modoAgregarRegistro
                'AGREGAR

                'Titulo
                Me.Header = MitaVo.SoporteDeIdiomas.TomarTexto(38200)

                'Icono
                Me.HeaderImage = My.Resources.GruposUsuariosAgregar_48x48

            Case DorraVik.IBackgroundSkinBase.enModoPantalla.modoEditarRegistro
                'EDITAR

                'Titulo
                Me.Header = MitaVo.SoporteDeIdiomas.TomarTexto(38201)

                'Icono
                Me.HeaderImage = My.Resources.UsuarioEditar_48x48

            Case DorraVik.IBackgroundSkinBase.enModoPantalla.modoVisualizarRegistro
                'VISUALIZAR

                'Titulo
                Me.Header = MitaVo.SoporteDeIdiomas.TomarTexto(38203)

                'Icono
                Me.HeaderImage = My.Resources.GruposUsuariosVisualizar_48x48

        End Select

    End Sub

    ''' <summary>
    ''' Sets fonts and heights from the shared font schema. This must run before the controls are
    ''' positioned.
    ''' </summary>
    Private Sub InicializarControlesPresentacionVisual()
        Dim fuente As Drawing.Font = Nothing
        Dim campoTamano As Integer = -1
        Dim camposContenidoMultilineFontTamano As Integer = -1
        Dim itemsFontTamano As Integer = -1

        'Obtengo valores comunes para todas las fuentes
        fuente = DorraVik.SchemaFuente.FuenteCamposContenido
        campoTamano = DorraVik.SchemaFuente.CampoTamano
        camposContenidoMultilineFontTamano = DorraVik.SchemaFuente.CamposContenidoTextoTamano
        itemsFontTamano = DorraVik.SchemaFuente.CampoTamanoItem

        'Seteo el font
        Me.txtNombre.Font = fuente
        Me.txtNotas.Font = fuente
        Me.clbPermisos.Font = fuente

        Me.txtNombre.Height = campoTamano
        Me.clbPermisos.Height = campoTamano

        'Modificaciones al alto
        'y al tamaño inicial de la cantidad de items a mostrar en el ListBox
        If camposContenidoMultilineFontTamano > 12 Then
            ' With a content font size of 14 this gives 8 + 14 * 3 = 50; with size 10 it gives 8 +
            ' 10 * 4 = 48. Larger fonts get fewer text lines and fewer visible list items.
            Me.txtNotas.Height = 8 + camposContenidoMultilineFontTamano * 3
            Me.clbPermisos.NroItemsMostrar = 7
        Else
            Me.txtNotas.Height = 8 + camposContenidoMultilineFontTamano * 4
            Me.clbPermisos.NroItemsMostrar = 9
        End If

        Me.clbPermisos.ItemHeight = itemsFontTamano

    End Sub

    ''' <summary>
    ''' Lays out the three controls in one column and sizes the form to fit them. The fields are
    ''' enabled only in add and edit modes.
    ''' </summary>
    Private Sub InicializarControlesPosicion()
        Dim camposHabilitados As Boolean
        Dim topTitulo As Integer = -1, baseIncHoriz As Integer = -1, baseInicioX As Integer = -1
        Dim baseIncVertCabeza As Integer = -1, botonesHeight As Integer = -1, baseIncVert As Integer = -1
        Dim controlesTotalWidth As Integer
        Dim totalWidth As Integer, totalHeight As Integer

        'No uso offSet
        topTitulo = -1
        baseInicioX = -1
        baseIncHoriz = -1
        baseIncVertCabeza = -1
        botonesHeight = -1
        baseIncVert = -1
        camposHabilitados = False
        controlesTotalWidth = 350

        'No uso offSet
        topTitulo = PantallaBackgroundPaint.CabeceraLineaTope() + DorraVik.SchemaFuente.PantallaBorde + DorraVik.SchemaFuente.CamposTitulosFuenteTamano
        baseInicioX = DorraVik.SchemaFuente.PantallaBorde
        baseIncHoriz = DorraVik.SchemaFuente.PantallaControlesIncrHorz
        baseIncVertCabeza = DorraVik.SchemaFuente.CampoIncrementoVerticalConCabecera
        botonesHeight = DorraVik.SchemaFuente.BotoneHeight
        baseIncVert = DorraVik.SchemaFuente.PantallaControlesIncrVert

        'Inicializo las propiedades que usan los que usan estos métodos
        '-que siempre se tienen en cuenta-:
        '   camposHabilitados
        '   controlesAncho
        '   topTitulo
        '   baseInicioX
        '   baseIncHoriz
        '   baseIncVertCabeza
        '   baseIncVert
        '   botonesHeight 
        camposHabilitados = Me.ModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla.modoAgregarRegistro Or _
                            Me.ModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla.modoEditarRegistro


        'Primer control, debajo del titulo
        '
        'txtNombre
        '
        Me.txtNombre.Top = topTitulo
        Me.txtNombre.Left = baseInicioX * 2
        Me.txtNombre.Width = controlesTotalWidth
        Me.txtNombre.Enabled = camposHabilitados
        Me.txtNombre.MaxLength = 49

        '
        'txtNotas
        '
        Me.txtNotas.Top = topTitulo + baseIncVertCabeza * 1
        Me.txtNotas.Left = baseInicioX * 2
        Me.txtNotas.Width = controlesTotalWidth
        Me.txtNotas.Enabled = camposHabilitados

        '
        'clbPermisos
        '
        Me.clbPermisos.Top = Me.txtNotas.Top + Me.txtNotas.Height + baseIncVert
        Me.clbPermisos.Left = baseInicioX * 2
        Me.clbPermisos.Width = controlesTotalWidth
        Me.clbPermisos.Enabled = camposHabilitados

        'Modifico Ancho y Alto de la pantalla
        controlesTotalWidth = baseInicioX * 4 + controlesTotalWidth * 1 _
                                + baseIncHoriz * 0

        'Paso los calculos al total
        totalWidth = controlesTotalWidth

        'Calculos para el total height de la pantalla
        totalHeight = Me.clbPermisos.Top + Me.clbPermisos.Height + botonesHeight + baseInicioX * 3

        'Seteo el ancho total que necesita la pantalla
        Me.Width = totalWidth

        'Seteo el alto total que necesita la pantalla
        Me.Height = totalHeight

    End Sub

    Private Sub InicializarCamposTitulos()
        ' Asigno los textos que son titulos

        'txtNombre
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(txtNombre, MitaVo.SoporteDeIdiomas.TomarTexto(38400), True)

        'clbPermisos
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(clbPermisos, MitaVo.SoporteDeIdiomas.TomarTexto(38401), True)

        'txtNotas
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(txtNotas, MitaVo.SoporteDeIdiomas.TomarTexto(12014), False)

    End Sub

    ''' <summary>
    ''' View mode registers no validators, so nothing is checked there.
    ''' </summary>
    Private Sub InicializarValidacion()
        Dim validacionTipo As QuameDor.CampoValidacionBase.enValidacionTipo
        Dim cvTextBox As QuameDor.CampoValidacionTextBox
        Dim cvTextBoxMultiline As QuameDor.CampoValidacionTextBoxMultiline
        Dim cvListBoxCheck As QuameDor.CampoValidacionListBoxCheck

        ' Si no es visualizar agregamos los campos que se deben validar
        If ModoPantalla <> DorraVik.IBackgroundSkinBase.enModoPantalla.modoVisualizarRegistro Then

            ' Si es agregar/editar, la validacion es tipo LEVE
            validacionTipo = QuameDor.CampoValidacionBase.enValidacionTipo.leve

            ' Nombre
            cvTextBox = New QuameDor.CampoValidacionTextBox(Me, Me.errProveedor, validacionTipo, _
                                                                Me.txtNombre, 38400, True, 49)
            ' Name is required and limited to 49 characters; notes are optional and limited to
            ' 249; at least the permission list is required.
            Me.CampoValidacionAgregar(cvTextBox, True)

            ' Mensaje
            cvTextBoxMultiline = New QuameDor.CampoValidacionTextBoxMultiline(Me, Me.errProveedor, validacionTipo, _
                                                                            Me.txtNotas, 12014, False, 249)
            Me.CampoValidacionAgregar(cvTextBoxMultiline, True)

            'Permisos
            cvListBoxCheck = New QuameDor.CampoValidacionListBoxCheck(Me, Me.errProveedor, validacionTipo, _
                                                                             Me.clbPermisos, 38401, True)
            Me.CampoValidacionAgregar(cvListBoxCheck, True)
        End If
    End Sub

    Private Sub InicializarEventosDePantalla()

    End Sub

    Private Sub InicializarControles()
        ' Para todos los modos hay cierta inicializacion de controles en comun
        InicializarVarias()

        InicializarPermisos()

    End Sub

    ''' <summary>
    ''' Blank fields in add mode. Otherwise the group's trimmed values are shown.
    ''' </summary>
    Private Sub InicializarVarias()

        If Not _grupoUsuario Is Nothing Then
            Me.txtNombre.Text = Me._grupoUsuario.NombreUsuarioGrupo.Trim
            ' Notes can be null in the database, and Trim is called on the value, so null is
            ' tested first.
            If _grupoUsuario.TestCurrentFieldValueForNull(CysaTo.UsuarioGrupoFieldIndex.NotasUsuarioGrupo) Then
                Me.txtNotas.Text = String.Empty
            Else
                Me.txtNotas.Text = Me._grupoUsuario.NotasUsuarioGrupo.Trim
            End If
        Else
            Me.txtNombre.Text = String.Empty
            Me.txtNotas.Text = String.Empty
        End If

    End Sub

    ''' <summary>
    ''' Lists every permission and ticks only those already linked to the group. In add mode nothing
    ''' is ticked.
    ''' </summary>
    Private Sub InicializarPermisos()
        ' Cargo todos los permisos. Si el grupo de usuario es null
        ' entonces los permisos quedaran destildados. Si tiene
        ' grupo de usuario, los permisos que tiene el grupoUsuario
        ' los marco
        Dim marcar As Boolean = False
        Dim permisos As CysaTo.CollectionClasses.UsuarioPermisoCollection = Nothing
        Dim permiso As CysaTo.EntityClasses.UsuarioPermisoEntity = Nothing
        Me.clbPermisos.BeginUpdate()
        Me.clbPermisos.Clear()
        Me.clbPermisos.ItemTodosMostrar = True
        Me.clbPermisos.ItemTodosTexto = "[" & MitaVo.SoporteDeIdiomas.TomarTexto(17000) & "]"
        permisos = GTAccesoCapaDatosSoporte.SoporteGrupodeUsuarios.ObtenerUsuarioGrupoPermisos()
        For Each permiso In permisos
            If Not Me._grupoUsuario Is Nothing Then
                ' The related collection is read without forcing a refetch, so the permissions
                ' already loaded for this group are used.
                marcar = Me._grupoUsuario.GetMultiUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso(False).Contains(permiso)
            Else
                marcar = False
            End If
            ' The item ID is the permission ID, which Agregar and Editar write into link rows. The
            ' tag is the entity itself, which Editar uses to detect links that already exist.
            Me.clbPermisos.AgregarItem(permiso.IdidiomaUsuarioPermiso, MitaVo.SoporteDeIdiomas.TomarTexto(permiso.IdidiomaUsuarioPermiso) _
                , permiso.IdusuarioPermiso, marcar, permiso)
        Next
        Me.clbPermisos.EndUpdate()
    End Sub

#End Region

#Region "Properties publicas"

    Public ReadOnly Property GrupoDeUsuario() As CysaTo.EntityClasses.UsuarioGrupoEntity
        Get
            Return Me._grupoUsuario
        End Get
    End Property

#End Region

#Region "Metodos"

    ''' <summary>
    ''' Runs the generic field checks first, then the name-uniqueness and administrator-access
    ''' rules. All errors are collected instead of stopping at the first one.
    ''' </summary>
    Protected Overrides Function Validar() As Boolean

        Dim todoOK As Boolean = True
        Dim empresas As CysaTo.CollectionClasses.EmpresaCollection = Nothing
        Dim empresa As CysaTo.EntityClasses.EmpresaEntity = Nothing
        Dim empresaUsuario As CysaTo.EntityClasses.EmpresaUsuarioEntity = Nothing
        Dim tienePermisoUsuarios As Boolean = False
        Dim tienePermisoGrupoUsuarios As Boolean = False
        Dim puedeSeguirModificando As Boolean = False
        Dim grupoUsuario As CysaTo.EntityClasses.UsuarioGrupoEntity = Nothing
        Dim item As RalvoNia.SimpleItemCheckList = Nothing
        Dim MensajeError As String = String.Empty
        Dim usarioGrupoUnico As Boolean = False
        Dim permiso As CysaTo.EntityClasses.UsuarioPermisoEntity = Nothing

        ' Nothing is saved in view mode, so there is nothing to validate.
        If ModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla.modoVisualizarRegistro Then Return True

        ' Validaciones especificas de la pantalla
        todoOK = Me.CampoValidacionValidarPrimerNivel()

        ' Al menos debe estar definido el nombre del usuario
        If Me.CampoValidacionPassedValidacion(Me.txtNombre) Then
            If Me.txtNombre.Text.Trim.Length > 0 Then
                If ModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla.modoAgregarRegistro Then
                    ' In add mode -1 is passed as the ID to exclude. In edit mode the group's own
                    ' ID is passed, so keeping the same name is not reported as a duplicate.
                    usarioGrupoUnico = GTAccesoCapaDatosSoporte.SoporteGrupodeUsuarios.VerificaUsuarioGrupoClienteNombreUnico(Me.txtNombre.Text.Trim, -1)
                Else
                    usarioGrupoUnico = GTAccesoCapaDatosSoporte.SoporteGrupodeUsuarios.VerificaUsuarioGrupoClienteNombreUnico(Me.txtNombre.Text.Trim, _
                                                                                                                                   _grupoUsuario.IdusuarioGrupo)
                End If
                If Not usarioGrupoUnico Then
                    Me.CampoValidacionSetError(Me.txtNombre, MitaVo.SoporteDeIdiomas.TomarTextoConArgs(39601, Me.txtNombre.Text.Trim))
                    todoOK = False
                End If
            End If
        End If

        ' Debe existir algun usuario que tenga un grupo de empresa con permiso a la opcion de usuarios
        ' y grupos de usuarios
        If Me.CampoValidacionPassedValidacion(Me.clbPermisos) Then
            ' Only editing can remove permission ID 7 from a group that administrators depend on,
            ' so add mode skips this check.
            If ModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla.modoEditarRegistro Then
                tienePermisoGrupoUsuarios = False
                For Each item In Me.clbPermisos.CheckedItems()
                    If item.ItemID = 7 Then
                        tienePermisoGrupoUsuarios = True
                        Exit For
                    End If
                Next
                ' If the group keeps permission ID 7 after editing, no administrator can lose it
                ' and the scan is skipped.
                If tienePermisoGrupoUsuarios = False Then
                    empresas = GTAccesoCapaDatosSoporte.SoporteEmpresas.ObtenerEmpresas(True, -1)
                    For Each empresa In empresas
                        For Each empresaUsuario In empresa.GetMultiEmpresaUsuario(False)
                            If empresaUsuario.EsEmpresaAdministrador Then
                                tienePermisoUsuarios = False
                                ' Looks for permission ID 7 among the administrator's groups from
                                ' the database.
                                For Each grupoUsuario In empresaUsuario.GetSingleUsuario(False).GetMultiUsuarioGrupoCollectionViaUsuarioUsuarioGrupo(False)
                                    ' The edited group is excluded because its stored permissions
                                    ' are about to be replaced by the unticked list.
                                    If grupoUsuario.IdusuarioGrupo <> _grupoUsuario.IdusuarioGrupo Then
                                        For Each permiso In grupoUsuario.GetMultiUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso(False)
                                            If permiso.IdusuarioPermiso = 7 Then
                                                tienePermisoUsuarios = True
                                                Exit For
                                            End If
                                        Next
                                        If tienePermisoUsuarios = True Then
                                            Exit For
                                        End If
                                    End If
                                Next
                                ' One company administrator without another route to the
                                ' permission is enough to fail, so the scan of that company stops
                                ' here.
                                If tienePermisoUsuarios = False Then
                                    Exit For
                                End If
                            End If
                        Next
                        ' Only the first company that fails is reported, and then the company loop
                        ' ends.
                        If tienePermisoUsuarios = False Then
                            MensajeError = MitaVo.SoporteDeIdiomas.TomarTexto(39604)
                            Me.CampoValidacionSetError(Me.clbPermisos, MensajeError)
                            todoOK = False
                            Exit For
                        End If
                    Next
                End If
            End If
        End If

        Return todoOK

    End Function

    ''' <summary>
    ''' View mode falls through and returns True without saving.
    ''' </summary>
    Protected Overrides Function Aceptar() As Boolean
        Dim todoOK As Boolean = True

        Select Case ModoPantalla
            Case DorraVik.IBackgroundSkinBase.enModoPantalla.modoAgregarRegistro
                todoOK = Me.Agregar()
            Case DorraVik.IBackgroundSkinBase.enModoPantalla.modoEditarRegistro
                todoOK = Me.Editar()
        End Select

        Return todoOK
    End Function

#Region "Alta / Modificacion de un grupo de Usuarios"

    Private Function Agregar() As Boolean
        Dim todoOK As Boolean = False
        Dim item As RalvoNia.SimpleItemCheckList = Nothing
        Dim errorSistema As String = String.Empty
        Dim grupoUsuario As New CysaTo.EntityClasses.UsuarioGrupoEntity
        ' Stored before the save, so GrupoDeUsuario returns the new entity whether or not the save
        ' succeeds.
        Me._grupoUsuario = grupoUsuario

        ' Seteo las propiedades del grupoUsuario que puedo personalizar
        grupoUsuario.NombreUsuarioGrupo = Me.txtNombre.Text.Trim
        grupoUsuario.NotasUsuarioGrupo = Me.txtNotas.Text.Trim

        'Agrego permisos a los que se les dio acceso
        For Each item In Me.clbPermisos.CheckedItems()
            ' Adds one link row per ticked permission, with only the permission ID set.
            grupoUsuario.GetMultiUsuarioGrupoUsuarioPermiso(False).AddNew().IdusuarioPermiso = item.ItemID
        Next

        ' Llamo para que se de de alta al usuario
        Try
            GTAccesoCapaDatosSoporte.SoporteGrupodeUsuarios.AgregarUsuarioGrupo(grupoUsuario)
            todoOK = True
        Catch ex As Exception
            ' No se pudo agregar el grupo en la base por un error del sistema
            errorSistema = Environment.NewLine + Environment.NewLine + TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            AyudaPantalla.MostrarMensajeModal(Me, Me.Header, MitaVo.SoporteDeIdiomas.TomarTextoConArgs(16006, errorSistema) _
                    , frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, String.Empty, String.Empty, String.Empty)
            todoOK = False
        End Try
        Return todoOK
    End Function

    Private Function Editar() As Boolean
        Dim todoOK As Boolean = False
        Dim item As RalvoNia.SimpleItemCheckList = Nothing
        Dim errorSistema As String = String.Empty
        ' Links being unticked are collected here and passed to EditarUsuarioGrupo, so the
        ' removals can also be persisted.
        Dim usuarioGrupoUsuarioPermisoEliminar As New List(Of CysaTo.EntityClasses.UsuarioGrupoUsuarioPermisoEntity)
        Dim usuarioGrupoUsuarioPermiso As CysaTo.EntityClasses.UsuarioGrupoUsuarioPermisoEntity = Nothing
        Dim elementoEncontrado As Boolean = False
        errorSistema = String.Empty

        ' Asigno propiedades
        If Not Me._grupoUsuario Is Nothing Then
            Me._grupoUsuario.NombreUsuarioGrupo = Me.txtNombre.Text.Trim
            Me._grupoUsuario.NotasUsuarioGrupo = Me.txtNotas.Text.Trim

            ' Permisos
            For Each usuarioGrupoUsuarioPermiso In Me._grupoUsuario.GetMultiUsuarioGrupoUsuarioPermiso(False)
                elementoEncontrado = False
                For Each item In Me.clbPermisos.CheckedItems()
                    If item.ItemID = usuarioGrupoUsuarioPermiso.IdusuarioPermiso Then
                        elementoEncontrado = True
                        Exit For
                    End If
                Next
                If Not elementoEncontrado Then
                    usuarioGrupoUsuarioPermisoEliminar.Add(usuarioGrupoUsuarioPermiso)
                End If
            Next

            'Hago un remove de las entidades que fueron detectadas
            For Each usuarioGrupoUsuarioPermiso In usuarioGrupoUsuarioPermisoEliminar
                Me._grupoUsuario.GetMultiUsuarioGrupoUsuarioPermiso(False).Remove(usuarioGrupoUsuarioPermiso)
            Next

            'agrego todos los que estan marcados
            For Each item In Me.clbPermisos.CheckedItems()
                ' The check uses the entity in ItemTag, so permissions that are already linked are
                ' not added twice.
                If Not Me._grupoUsuario.GetMultiUsuarioPermisoCollectionViaUsuarioGrupoUsuarioPermiso(False).Contains(item.ItemTag) Then
                    Me._grupoUsuario.GetMultiUsuarioGrupoUsuarioPermiso(False).AddNew().IdusuarioPermiso = item.ItemID
                End If
            Next

            ' Llamo para que se agreguen los datos del usuario
            Try
                GTAccesoCapaDatosSoporte.SoporteGrupodeUsuarios.EditarUsuarioGrupo(Me._grupoUsuario, usuarioGrupoUsuarioPermisoEliminar)

                todoOK = True
            Catch ex As Exception
                ' No se pudo editar el grupo en la base por un error del sistema
                errorSistema = Environment.NewLine + Environment.NewLine + TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
                AyudaPantalla.MostrarMensajeModal(Me, Me.Header, MitaVo.SoporteDeIdiomas.TomarTextoConArgs(16007, errorSistema) _
                    , frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, String.Empty, String.Empty, String.Empty)
                todoOK = False
            End Try
        Else
            ' Without a loaded group there is nothing to update, so False is returned without
            ' showing a message.
            todoOK = False
        End If

        Return todoOK
    End Function

#End Region

#End Region

End Class
