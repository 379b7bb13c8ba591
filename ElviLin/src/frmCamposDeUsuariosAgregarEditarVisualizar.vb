' Adds, edits or shows one record made of a name, notes and a required flag, for any of five
' areas, with one entity field and one set of Inicializar, Validar, Agregar and Editar helpers per
' area. Each constructor stores the screen mode and either an area or an existing entity. It then
' runs the Inicializar steps, which set the header, lay out and size the three controls, fill them
' from the entity and register validators. Validar runs the registered field checks and then the
' area's name-uniqueness query. Aceptar saves through SoporteCamposDeUsuarios according to the
' mode and then writes the change log. The mode, _areaCamposDeUsuarios and the five entity fields
' are the state every step branches on, and the read-only properties return the entity to the
' caller after the dialog.
Imports RalvoNia
Imports ElviLin.AyudaPantalla
Imports MimeNix.AyudaControles
Imports DorraVik.AyudaAparienciaPrincipal
Imports DorraVik
Imports GTAccesoCapaDatosSoporte 'Enumerados
Imports AlroVio
Imports AlroVio.SistemaPreferencias
Imports MitaVo
Imports TelsaTra

Imports CysaTo.EntityClasses
Imports Entities = GTAccesoCapaDatos.EntityFields
Imports RelationClasses = CysaTo.RelationClasses

Imports ElementosComunes = GTAccesoCapaDatos.GT_ElementosComunes
Imports ElementosAdentro = GTAccesoCapaDatos.GT_ElementosAdentro
Imports ElementosAfuera = GTAccesoCapaDatos.GT_ElementosAfuera

Imports SoporteElementosComunes = GTAccesoCapaDatosSoporte.SoporteElementosComunes
Imports SoporteElementosAdentro = GTAccesoCapaDatosSoporte.SoporteElementosAdentro
Imports SoporteElementosAfuera = GTAccesoCapaDatosSoporte.SoporteElementosAfuera

Imports CysaTo

''' <summary>
''' One dialog serves five areas: clients, companies, banks, cash boxes and suppliers.
''' _areaCamposDeUsuarios decides which of the five entity fields is read and written, and the other
''' four stay Nothing.
''' </summary>
Public Class frmCamposDeUsuariosAgregarEditarVisualizar
    Inherits frmBase

#Region "Datos de campos de usuarios a usar"

    ''' <summary>
    ''' The one field that matches _areaCamposDeUsuarios is both the source and the target.
    ''' InicializarEsRequerido and InicializarVarias* read it into the controls, Agregar* and
    ''' Editar* write the controls back into it, and Aceptar and ManejarVisualizarLogs read its ids.
    ''' </summary>
    Private _usuarioCamposClienteMaster As UsuarioCamposClienteMasterEntity = Nothing
    ''' <summary>
    ''' Empresa entities are handled without the selected company: ValidarEmpresa, AgregarEmpresa
    ''' and the Empresa change-log call take no company id from SistemaPreferencias.
    ''' </summary>
    Private _usuarioCamposEmpresaMaster As UsuarioCamposEmpresaMasterEntity = Nothing
    Private _usuarioCamposEntidadBancoMaster As UsuarioCamposEntidadBancoMasterEntity = Nothing
    Private _usuarioCamposEntidadCajaMaster As UsuarioCamposEntidadCajaMasterEntity = Nothing
    Private _usuarioCamposProveedorMaster As UsuarioCamposProveedorMasterEntity = Nothing

    ''' <summary>
    ''' This is the default area. The entity constructors overwrite it, and the area-only
    ''' constructor sets it from its argument.
    ''' </summary>
    Private _areaCamposDeUsuarios As enAreaCamposDeUsuarios = enAreaCamposDeUsuarios.Cliente

#End Region

#Region "Enumerados"

    ''' <summary>
    ''' Ids de los textos de idioma (SoporteDeIdiomas.TomarTexto) de esta pantalla. Los campos
    ''' comunes usan los ids de las demas pantallas (12014 notas, 12015 nombre) y los errores al
    ''' guardar los generales (16006 agregar, 16007 editar); los propios siguen la serie 22xxx/23xxx
    ''' de los campos de usuarios (222xx cabeceras, 224xx titulos, 236xx mensajes).
    ''' </summary>
    Private Enum enIdiomaTextos
        Notas = 12014
        Nombre = 12015
        ''' <summary>
        ''' Both save-error texts are filled through TomarTextoConArgs with the innermost exception
        ''' message, prefixed by two line breaks, that each Agregar* or Editar* catch block builds.
        ''' </summary>
        Msg_Error_En_Agregar_Dato = 16006
        Msg_Error_En_Editar_Dato = 16007
        ''' <summary>
        ''' Header texts exist for Agregar and Editar only, matching the two cases in
        ''' InicializarPantalla.
        ''' </summary>
        CamposDeUsuariosAgregar = 22200
        CamposDeUsuariosEditar = 22201
        ''' <summary>
        ''' Caption of the optional logs button that InicializarPantalla adds to option slot 1.
        ''' </summary>
        Logs = 22204
        ''' <summary>
        ''' Serves both as the combo's title in InicializarCamposTitulos and as the id handed to its
        ''' validator, as Nombre and Notas do for the two text boxes.
        ''' </summary>
        EsRequerido = 22400
        ''' <summary>
        ''' Filled with the trimmed name as its single argument by each area's uniqueness check.
        ''' </summary>
        Msg_Ya_Existe_Campo_Usuario = 23600
    End Enum

    ''' <summary>
    ''' Longitudes maximas para la validacion: las de las columnas Nombre (NVARCHAR(50)) y Notas
    ''' (NVARCHAR(250)) de las tablas UsuarioCampos*Master.
    ''' </summary>
    Private Enum enLongitudesParaValidacion
        ''' <summary>
        ''' Handed to the txtNombre validator in InicializarValidacion as its length limit.
        ''' </summary>
        Nombre = 50
        ''' <summary>
        ''' Handed to the txtNotas validator as its length limit, five times the 50 allowed for the
        ''' name.
        ''' </summary>
        Comentarios = 250
    End Enum

#End Region

#Region "Constructores"

    ''' <summary>
    ''' This constructor leaves every entity Nothing, so the fields start empty and the required
    ''' combo has no selection. An entity is created only when Agregar saves.
    ''' </summary>
    Public Sub New(ByVal modoPantalla As IBackgroundSkinBase.enModoPantalla, _
                   ByVal areaCamposDeUsuarios As enAreaCamposDeUsuarios)

        ' InitializeComponent creates the designer controls, so it must run before any step below
        ' touches txtNombre, cboEsRequerido or txtNotas.
        Call InitializeComponent()

        ' ModoPantalla and the area are set before the Inicializar calls because those steps
        ' branch on them.
        Me.ModoPantalla = modoPantalla

        ' No entity is stored with this overload. InicializarEsRequerido therefore leaves
        ' SelectedIndex at -1, and the InicializarVarias* loader for the area sets both text boxes
        ' to String.Empty.
        _areaCamposDeUsuarios = areaCamposDeUsuarios

        ' InicializarPantalla comes first among the steps because it assigns
        ' PantallaBackgroundPaint. InicializarControlesPosicion reads that painter's
        ' CabeceraLineaTope, and InicializarCamposTitulos draws titles through it.
        Call InicializarPantalla()
        ' Visual sizing runs before positioning here, as in the Cliente and Proveedor
        ' constructors. Me.Height therefore includes the font-based txtNotas height rather than
        ' its designer height.
        Call InicializarControlesPresentacionVisual()
        Call InicializarControlesPosicion()
        Call InicializarEventosDePantalla()
        ' Fills the combo and the text boxes from the entity field chosen by
        ' _areaCamposDeUsuarios, which is why the area is assigned before this call.
        Call InicializarControles()
        Call InicializarCamposTitulos()
        ' Validators are registered last, once the controls they attach to exist and hold their
        ' starting values. Visualizar skips the registration entirely.
        Call InicializarValidacion()

        ' Set only after every initialization step has run.
        Me.EsInitializado = True

    End Sub

    ''' <summary>
    ''' Opens on an existing client-area entity. Passing Nothing gives empty boxes and no combo
    ''' selection, the same start as the area-only overload with Cliente.
    ''' </summary>
    Public Sub New(ByVal modoPantalla As IBackgroundSkinBase.enModoPantalla, ByVal usuarioCamposClienteMasterEntity As UsuarioCamposClienteMasterEntity)

        Call InitializeComponent()

        Me.ModoPantalla = modoPantalla

        ' EditarCliente later writes the edited values into this same object before saving it, and
        ' Aceptar and ManejarVisualizarLogs read its id.
        _usuarioCamposClienteMaster = usuarioCamposClienteMasterEntity

        ' Fixed by the overload chosen, so every later Select Case on the area takes its Cliente
        ' branch.
        _areaCamposDeUsuarios = enAreaCamposDeUsuarios.Cliente

        ' Same step order as the area-only constructor, with visual sizing before positioning.
        Call InicializarPantalla()
        Call InicializarControlesPresentacionVisual()
        Call InicializarControlesPosicion()
        Call InicializarEventosDePantalla()
        Call InicializarControles()
        Call InicializarCamposTitulos()
        Call InicializarValidacion()

        Me.EsInitializado = True

    End Sub

    ''' <summary>
    ''' Opens on an existing Empresa-area entity. Unlike the other four areas, its name check, its
    ''' insert and its change-log call do not use the selected company's id.
    ''' </summary>
    Public Sub New(ByVal modoPantalla As IBackgroundSkinBase.enModoPantalla, ByVal usuarioCamposEmpresaMasterEntity As UsuarioCamposEmpresaMasterEntity)

        Call InitializeComponent()

        Me.ModoPantalla = modoPantalla

        ' EditarEmpresa writes into this object, and Aceptar and ManejarVisualizarLogs read
        ' IdusuarioCamposEmpresaMaster from it.
        _usuarioCamposEmpresaMaster = usuarioCamposEmpresaMasterEntity

        ' Routes every later area switch to the Empresa branches.
        _areaCamposDeUsuarios = enAreaCamposDeUsuarios.Empresa

        Call InicializarPantalla()
        ' Here positions are computed before the visual step, unlike the Cliente and Proveedor
        ' constructors. The form height set in InicializarControlesPosicion therefore uses
        ' txtNotas' designer height of 54, not the font-based height assigned afterwards.
        Call InicializarControlesPosicion()
        Call InicializarControlesPresentacionVisual()

        ' From here on the steps run in the same order as in every other constructor.
        Call InicializarEventosDePantalla()
        Call InicializarControles()
        Call InicializarCamposTitulos()
        Call InicializarValidacion()


        Me.EsInitializado = True

    End Sub

    ''' <summary>
    ''' Opens on an existing bank-area entity. Validation and insert pass the selected company's id,
    ''' while the change log passes the entity's own Idempresa.
    ''' </summary>
    Public Sub New(ByVal modoPantalla As IBackgroundSkinBase.enModoPantalla, ByVal usuarioCamposEntidadBancoMasterEntity As UsuarioCamposEntidadBancoMasterEntity)

        Call InitializeComponent()

        Me.ModoPantalla = modoPantalla

        _usuarioCamposEntidadBancoMaster = usuarioCamposEntidadBancoMasterEntity

        ' Routes every later area switch to the EntidadBanco branches.
        _areaCamposDeUsuarios = enAreaCamposDeUsuarios.EntidadBanco

        Call InicializarPantalla()
        ' Same order as the Empresa constructor. The form height is taken from txtNotas before
        ' InicializarControlesPresentacionVisual changes it.
        Call InicializarControlesPosicion()
        Call InicializarControlesPresentacionVisual()
        Call InicializarEventosDePantalla()
        Call InicializarControles()
        Call InicializarCamposTitulos()
        Call InicializarValidacion()

        Me.EsInitializado = True

    End Sub

    ''' <summary>
    ''' Opens on an existing EntidadCaja-area entity. Its checks and saves follow the bank-area
    ''' pattern, with the selected company's id for validation and insert.
    ''' </summary>
    Public Sub New(ByVal modoPantalla As IBackgroundSkinBase.enModoPantalla, ByVal usuarioCamposEntidadCajaMasterEntity As UsuarioCamposEntidadCajaMasterEntity)

        Call InitializeComponent()

        Me.ModoPantalla = modoPantalla

        _usuarioCamposEntidadCajaMaster = usuarioCamposEntidadCajaMasterEntity

        ' Routes every later area switch to the EntidadCaja branches.
        _areaCamposDeUsuarios = enAreaCamposDeUsuarios.EntidadCaja

        Call InicializarPantalla()
        ' Same order as the Empresa constructor. The form height is taken from txtNotas before
        ' InicializarControlesPresentacionVisual changes it.
        Call InicializarControlesPosicion()
        Call InicializarControlesPresentacionVisual()
        Call InicializarEventosDePantalla()
        Call InicializarControles()
        Call InicializarCamposTitulos()
        Call InicializarValidacion()

        Me.EsInitializado = True

    End Sub

    ''' <summary>
    ''' Opens on an existing Proveedor-area entity and uses the same step order as the Cliente
    ''' constructor.
    ''' </summary>
    Public Sub New(ByVal modoPantalla As IBackgroundSkinBase.enModoPantalla, ByVal usuarioCamposProveedorMasterEntity As UsuarioCamposProveedorMasterEntity)

        Call InitializeComponent()

        Me.ModoPantalla = modoPantalla

        _usuarioCamposProveedorMaster = usuarioCamposProveedorMasterEntity

        ' Routes every later area switch to the Proveedor branches.
        _areaCamposDeUsuarios = enAreaCamposDeUsuarios.Proveedor

        Call InicializarPantalla()

        ' Visual before position, so the form height is computed from the font-based txtNotas
        ' height.
        Call InicializarControlesPresentacionVisual()
        Call InicializarControlesPosicion()
        Call InicializarEventosDePantalla()
        Call InicializarControles()
        Call InicializarCamposTitulos()
        Call InicializarValidacion()

        Me.EsInitializado = True

    End Sub

#End Region

#Region "Inicializar"

    ''' <summary>
    ''' Sets the frame flags, the background painter, the header for the mode and, when allowed, the
    ''' logs button. It reads only ModoPantalla and the global preferences, not the area or the
    ''' entity.
    ''' </summary>
    Private Sub InicializarPantalla()

        ' InicializarControlesPosicion computes Width and Height once, and nothing in this form
        ' recomputes them afterwards.
        Me.PermiteCambiarTamano = False
        Me.PermiteCerrar = True

        ' Each form gets its own painter. It must exist before positioning and title drawing,
        ' because both go through PantallaBackgroundPaint.
        Me.PantallaBackgroundPaint = New BackgroundSkinPantellaStandard

        ' Visualizar has no case here, so its header text and image are not set.
        Select Case Me.ModoPantalla

            Case IBackgroundSkinBase.enModoPantalla.Agregar
                Me.Header = SoporteDeIdiomas.TomarTexto(enIdiomaTextos.CamposDeUsuariosAgregar) 'Campos de usuarios

                Me.HeaderImage = My.Resources.CamposDeUsariosAgregar_48x48

            Case IBackgroundSkinBase.enModoPantalla.Editar

                Me.Header = SoporteDeIdiomas.TomarTexto(enIdiomaTextos.CamposDeUsuariosEditar) 'Campos de usuarios

                Me.HeaderImage = My.Resources.CamposDeUsariosEditar_48x48

        End Select

        ' Or and And here do not short-circuit, so the user permission and the company parameter
        ' are read in every mode, including Agregar. The button appears only in Editar or
        ' Visualizar, when the user has the log permission and the company's log parameter is on.
        If (Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Editar Or Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Visualizar) And _
           SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.VisualizarLogCamposDeUsuarios) And _
           SistemaPreferencias.EmpresaSeleccionada.ParametroLogsDeCamposDeUsuario = True Then
            ' The button occupies option slot 1, which OpcionSelected routes to
            ' ManejarVisualizarLogs. The image is passed second, the third argument is Nothing,
            ' and the caption comes from the Logs text id.
            Call SetButtonOpcion1Visible(True, _
                                         My.Resources.LogsLista_24x24, _
                                         Nothing, _
                                         SoporteDeIdiomas.TomarTexto(enIdiomaTextos.Logs), _
                                         Keys.F7)
        End If

    End Sub

    ''' <summary>
    ''' Applies the schema font to all three controls and sets their heights from SchemaFuente.
    ''' Whether this runs before or after InicializarControlesPosicion decides which txtNotas height
    ''' the form size uses.
    ''' </summary>
    Private Sub InicializarControlesPresentacionVisual()

        Dim fuenteCampos As Font = Nothing

        Dim alturaCampos As Integer = -1
        Dim alturaCampoItem As Integer = -1

        Dim alturaCampoSmall As Integer = -1

        alturaCampoSmall = -1

        fuenteCampos = SchemaFuente.FuenteCamposContenido()
        ' Single-line field height, shared by the name box, the combo and, at first, txtNotas.
        alturaCampos = SchemaFuente.CampoTamano()
        alturaCampoSmall = SchemaFuente.CamposContenidoTextoTamano 'esto es para hacer 3 controles visibles en el textbox multilinea
        ' Row height for the combo's items, applied at the end of this method.
        alturaCampoItem = SchemaFuente.CampoTamanoItem()

        txtNombre.Font = fuenteCampos
        cboEsRequerido.Font = fuenteCampos
        txtNotas.Font = fuenteCampos

        txtNombre.Height = alturaCampos
        ' The combo takes HeightFixed rather than Height.
        cboEsRequerido.HeightFixed = alturaCampos
        ' This value does not last: the branch below overwrites it with the multi-line height.
        txtNotas.Height = alturaCampos

        ' The notes box is 3 text lines tall for sizes above 12 and 4 lines otherwise, plus 8 of
        ' padding. For example, size 14 gives 8 + 42 = 50 and size 12 gives 8 + 48 = 56. This
        ' replaces the height set just above.
        If alturaCampoSmall > 12 Then
            txtNotas.Height = 8 + (alturaCampoSmall * 3)
        Else
            txtNotas.Height = 8 + (alturaCampoSmall * 4)
        End If

        cboEsRequerido.ItemHeight = alturaCampoItem

    End Sub

    ''' <summary>
    ''' Places the controls in two rows and sizes the form around them. It also sets Enabled from
    ''' the mode, so every constructor must run it even though no position changes later.
    ''' </summary>
    Private Sub InicializarControlesPosicion()

        Dim todoHabilitado As Boolean = False

        Dim topStart As Integer = -1
        ' This local named Left holds the screen border width and hides the form's own Left
        ' property inside this method. Me.Left is never changed here.
        Dim Left As Integer = -1
        Dim width As Integer = -1
        Dim enpatioMediano As Integer = -1
        Dim incrVertical As Integer = -1

        Dim botoneHeight As Integer = -1

        todoHabilitado = False

        ' Base width unit; the name box is two units wide.
        width = 175

        ' The first row starts below the header line, the screen border and a gap the size of the
        ' field-title font.
        topStart = Me.PantallaBackgroundPaint.CabeceraLineaTope + SchemaFuente.PantallaBorde + SchemaFuente.CamposTitulosFuenteTamano
        ' The border is used as a unit: controls sit two borders in, and the form width adds four.
        Left = SchemaFuente.PantallaBorde
        enpatioMediano = SchemaFuente.PantallaControlesIncrHorz
        ' Vertical step from the first row down to the notes row.
        incrVertical = SchemaFuente.CampoIncrementoVerticalConCabecera

        ' Height of the button strip, reserved below the notes box when Me.Height is computed.
        botoneHeight = SchemaFuente.BotoneHeight

        ' In Visualizar all three controls stay disabled.
        todoHabilitado = Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Agregar Or _
                         Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Editar

        ' Example: with CabeceraLineaTope 60, border 10 and a title font size of 9, topStart is 60
        ' + 10 + 9 = 79 for both first-row controls.
        txtNombre.Top = topStart
        ' Both rows start at twice the border from the left edge, which is 20 for a border of 10.
        txtNombre.Left = Left * 2
        ' 175 * 2 = 350 wide.
        txtNombre.Width = width * 2
        txtNombre.Enabled = todoHabilitado


        cboEsRequerido.Top = topStart
        ' The combo sits one horizontal gap to the right of the name box. With Left 20, width 350
        ' and gap 15 it starts at 385, and its width is set to 100.
        cboEsRequerido.Left = txtNombre.Left + txtNombre.Width + enpatioMediano
        cboEsRequerido.Width = 100
        cboEsRequerido.Enabled = todoHabilitado


        ' Second row. For topStart 79 and an increment of 50, txtNotas starts at 129. With a notes
        ' height of 50, a button height of 30 and border 10, Me.Height then becomes 129 + 50 + 30
        ' + 30 = 239.
        txtNotas.Top = topStart + incrVertical
        txtNotas.Left = Left * 2
        ' txtNotas spans both first-row controls: name width + gap + combo width.
        txtNotas.Width = txtNombre.Width + enpatioMediano + cboEsRequerido.Width
        txtNotas.Enabled = todoHabilitado

        ' Example: with border 10 and gap 15, the width is 40 + 350 + 15 + 100 = 505. That leaves
        ' a margin of 2 * border on each side of txtNotas.
        Me.Width = (Left * 4) + (width * 2) + (enpatioMediano * 1) + cboEsRequerido.Width
        ' The form height follows txtNotas.Top + txtNotas.Height, so it depends on whether
        ' InicializarControlesPresentacionVisual has already run. The constructors do not all call
        ' these two steps in the same order.
        Me.Height = txtNotas.Top + txtNotas.Height + botoneHeight + (Left * 3)

    End Sub

    ''' <summary>
    ''' Hands each control and its localized title to the background painter, using the same text
    ''' ids that the validators receive.
    ''' </summary>
    Private Sub InicializarCamposTitulos()

        ' The last argument is True for the name and required flag and False for notes, the same
        ' split these fields get in InicializarValidacion.
        Call Me.PantallaBackgroundPaint.LlevarTextoTitulo(txtNombre, _
                                                     SoporteDeIdiomas.TomarTexto(enIdiomaTextos.Nombre), _
                                                     True)

        Call Me.PantallaBackgroundPaint.LlevarTextoTitulo(cboEsRequerido, _
                                                     SoporteDeIdiomas.TomarTexto(enIdiomaTextos.EsRequerido), _
                                                     True)

        Call Me.PantallaBackgroundPaint.LlevarTextoTitulo(txtNotas, _
                                                     SoporteDeIdiomas.TomarTexto(enIdiomaTextos.Notas), _
                                                     False)


    End Sub

    ''' <summary>
    ''' Registers one validator per control with the base form. Validar later runs them through
    ''' CampoValidacionValidarPrimerNivel, and each area's uniqueness check asks through
    ''' CampoValidacionPassedValidacion whether txtNombre passed.
    ''' </summary>
    Private Sub InicializarValidacion()

        ' Visualizar registers no validators, and Validar also returns True early in that mode.
        If Me.ModoPantalla <> IBackgroundSkinBase.enModoPantalla.Visualizar Then

            ' Name validator: Obligatoria type, errors shown through errProveedor, titled by the
            ' Nombre text id, and limited by enLongitudesParaValidacion.Nombre.
            Call Me.CampoValidacionAgregar(New QuameDor.CampoValidacionTextBox(Me, _
                                                                                   Me.errProveedor, _
                                                                                   QuameDor.CampoValidacionBase.enValidacionTipo.Obligatoria, _
                                                                                   txtNombre, _
                                                                                   enIdiomaTextos.Nombre, _
                                                                                   True, _
                                                                                   enLongitudesParaValidacion.Nombre), _
                                           True)

            ' The fifth argument is True only in Agregar.
            Call Me.CampoValidacionAgregar(New QuameDor.CampoValidacionComboBoxDropDownList(Me, _
                                                                                                Me.errProveedor, _
                                                                                                cboEsRequerido, _
                                                                                                enIdiomaTextos.EsRequerido, _
                                                                                                Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Agregar, _
                                                                                                True), _
                                           True)

            ' Notes are checked against the Comentarios length and the name against the Nombre
            ' length. Notes pass False where the name passes True.
            Call Me.CampoValidacionAgregar(New QuameDor.CampoValidacionTextBoxMultiline(Me, _
                                                                                            Me.errProveedor, _
                                                                                            QuameDor.CampoValidacionBase.enValidacionTipo.Obligatoria, _
                                                                                            txtNotas, _
                                                                                            enIdiomaTextos.Notas, _
                                                                                            False, _
                                                                                            enLongitudesParaValidacion.Comentarios), _
                                           True)

        End If

    End Sub

    ''' <summary>
    ''' Empty, but every constructor still calls it between the layout and control steps.
    ''' </summary>
    Private Sub InicializarEventosDePantalla()

    End Sub

    ''' <summary>
    ''' Fills the combo before the text boxes. The two helpers touch separate controls, and both
    ''' branch only on _areaCamposDeUsuarios.
    ''' </summary>
    Private Sub InicializarControles()

        Call InicializarEsRequerido()
        Call InicializarVarias()

    End Sub

    ''' <summary>
    ''' Fills the combo with True and False items, then selects the one matching the area's entity.
    ''' </summary>
    Private Sub InicializarEsRequerido()

        ' Both start at -1. AgregarItem overwrites idxTrue and idxFalse, and idxSeleccionado stays
        ' -1 when the area's entity is Nothing.
        Dim idxTrue As Integer = -1
        Dim idxFalse As Integer = -1

        Dim idxSeleccionado As Integer = -1

        idxTrue = -1
        idxFalse = -1

        idxSeleccionado = -1

        With cboEsRequerido

            .BeginUpdate()
            ' Clearing first means a repeated call rebuilds exactly two items instead of adding
            ' more.
            .Clear()

            ' The indexes come from AgregarItem rather than being assumed to be 0 and 1. The
            ' ItemTag, True or False, is what the save methods convert with CBool.
            idxTrue = cboEsRequerido.AgregarItem(New SimpleItem(AyudaGeneral.ObtenerBooleanComoIdiomaID(True), AyudaGeneral.ObtenerBooleanComoString(True), 1, True))
            idxFalse = cboEsRequerido.AgregarItem(New SimpleItem(AyudaGeneral.ObtenerBooleanComoIdiomaID(False), AyudaGeneral.ObtenerBooleanComoString(False), 2, False))

            .EndUpdate()

        End With

        ' Only the current area's entity is read. A missing entity leaves the index at -1, which
        ' clears the selection.
        Select Case _areaCamposDeUsuarios

            Case enAreaCamposDeUsuarios.Cliente

                ' Example: an entity whose flag is True selects idxTrue, and any other value
                ' selects idxFalse. Each later case repeats this test on its own area's entity and
                ' flag.
                If Not _usuarioCamposClienteMaster Is Nothing Then

                    If _usuarioCamposClienteMaster.EsRequeridoUsuarioCamposClienteMaster = True Then
                        idxSeleccionado = idxTrue
                    Else
                        idxSeleccionado = idxFalse
                    End If

                End If

            Case enAreaCamposDeUsuarios.Empresa

                If Not _usuarioCamposEmpresaMaster Is Nothing Then

                    If _usuarioCamposEmpresaMaster.EsRequeridoUsuarioCamposEmpresaMaster = True Then
                        idxSeleccionado = idxTrue
                    Else
                        idxSeleccionado = idxFalse
                    End If

                End If

            Case enAreaCamposDeUsuarios.EntidadBanco

                If Not _usuarioCamposEntidadBancoMaster Is Nothing Then

                    If _usuarioCamposEntidadBancoMaster.EsRequeridoUsuarioCamposEntidadBancoMaster = True Then
                        idxSeleccionado = idxTrue
                    Else
                        idxSeleccionado = idxFalse
                    End If

                End If

            Case enAreaCamposDeUsuarios.EntidadCaja

                If Not _usuarioCamposEntidadCajaMaster Is Nothing Then

                    If _usuarioCamposEntidadCajaMaster.EsRequeridoUsuarioCamposEntidadCajaMaster = True Then
                        idxSeleccionado = idxTrue
                    Else
                        idxSeleccionado = idxFalse
                    End If

                End If

            Case enAreaCamposDeUsuarios.Proveedor

                If Not _usuarioCamposProveedorMaster Is Nothing Then

                    If _usuarioCamposProveedorMaster.EsRequeridoUsuarioCamposProveedorMaster = True Then
                        idxSeleccionado = idxTrue
                    Else
                        idxSeleccionado = idxFalse
                    End If

                End If

        End Select

        ' Applied once, after the switch. A value of -1 leaves the combo with no item selected.
        cboEsRequerido.SelectedIndex = idxSeleccionado

    End Sub

    ''' <summary>
    ''' Hands the text boxes to the area's own loader, and Exit Sub ends the method after it. An
    ''' area outside the five leaves both boxes as InitializeComponent set them.
    ''' </summary>
    Private Sub InicializarVarias()

        Select Case _areaCamposDeUsuarios
            Case enAreaCamposDeUsuarios.Cliente
                Call Me.InicializarVariasClientes()
                Exit Sub
            Case enAreaCamposDeUsuarios.Empresa
                Call Me.InicializarVariasEmpresas()
                Exit Sub
            Case enAreaCamposDeUsuarios.EntidadBanco
                Call Me.InicializarVariasEntidadBancos()
                Exit Sub
            Case enAreaCamposDeUsuarios.EntidadCaja
                Call Me.InicializarVariasEntidadCajas()
                Exit Sub
            Case enAreaCamposDeUsuarios.Proveedor
                Call Me.InicializarVariasProveedores()
                Exit Sub
        End Select

    End Sub

    ''' <summary>
    ''' Null notes show as empty text, since the field is tested for null before Trim is called on
    ''' it. The name is trimmed on load as it is on save.
    ''' </summary>
    Private Sub InicializarVariasClientes()

        If Not _usuarioCamposClienteMaster Is Nothing Then

            ' This Trim matches the Trim applied on save, so a saved name reopens with the same
            ' text.
            txtNombre.Text = _usuarioCamposClienteMaster.NombreUsuarioCamposClienteMaster.Trim

            If _usuarioCamposClienteMaster.TestCurrentFieldValueForNull(CysaTo.UsuarioCamposClienteMasterFieldIndex.NotasUsuarioCamposClienteMaster) = True Then
                txtNotas.Text = String.Empty
            Else
                txtNotas.Text = _usuarioCamposClienteMaster.NotasUsuarioCamposClienteMaster.Trim
            End If

        Else

            ' With no entity, both boxes start empty, as in the area-only constructor.
            txtNombre.Text = String.Empty

            txtNotas.Text = String.Empty

        End If

    End Sub

    ''' <summary>
    ''' Same loading rules as InicializarVariasClientes, applied to the Empresa entity and its notes
    ''' field index.
    ''' </summary>
    Private Sub InicializarVariasEmpresas()
        If Not _usuarioCamposEmpresaMaster Is Nothing Then

            txtNombre.Text = _usuarioCamposEmpresaMaster.NombreUsuarioCamposEmpresaMaster.Trim

            If _usuarioCamposEmpresaMaster.TestCurrentFieldValueForNull(CysaTo.UsuarioCamposEmpresaMasterFieldIndex.NotasUsuarioCamposEmpresaMaster) = True Then
                txtNotas.Text = String.Empty
            Else
                txtNotas.Text = _usuarioCamposEmpresaMaster.NotasUsuarioCamposEmpresaMaster.Trim
            End If

        Else

            txtNombre.Text = String.Empty

            txtNotas.Text = String.Empty

        End If
    End Sub

    ''' <summary>
    ''' Same loading rules as InicializarVariasClientes, applied to the bank entity and its notes
    ''' field index.
    ''' </summary>
    Private Sub InicializarVariasEntidadBancos()
        If Not _usuarioCamposEntidadBancoMaster Is Nothing Then

            txtNombre.Text = _usuarioCamposEntidadBancoMaster.NombreUsuarioCamposEntidadBancoMaster.Trim

            If _usuarioCamposEntidadBancoMaster.TestCurrentFieldValueForNull(CysaTo.UsuarioCamposEntidadBancoMasterFieldIndex.NotasUsuarioCamposEntidadBancoMaster) = True Then
                txtNotas.Text = String.Empty
            Else
                txtNotas.Text = _usuarioCamposEntidadBancoMaster.NotasUsuarioCamposEntidadBancoMaster.Trim
            End If

        Else

            txtNombre.Text = String.Empty

            txtNotas.Text = String.Empty

        End If
    End Sub

    ''' <summary>
    ''' Same loading rules as InicializarVariasClientes, applied to the EntidadCaja entity and its
    ''' notes field index.
    ''' </summary>
    Private Sub InicializarVariasEntidadCajas()
        If Not _usuarioCamposEntidadCajaMaster Is Nothing Then

            txtNombre.Text = _usuarioCamposEntidadCajaMaster.NombreUsuarioCamposEntidadCajaMaster.Trim

            If _usuarioCamposEntidadCajaMaster.TestCurrentFieldValueForNull(CysaTo.UsuarioCamposEntidadCajaMasterFieldIndex.NotasUsuarioCamposEntidadCajaMaster) = True Then
                txtNotas.Text = String.Empty
            Else
                txtNotas.Text = _usuarioCamposEntidadCajaMaster.NotasUsuarioCamposEntidadCajaMaster.Trim
            End If

        Else

            txtNombre.Text = String.Empty

            txtNotas.Text = String.Empty

        End If
    End Sub

    ''' <summary>
    ''' Same loading rules as InicializarVariasClientes, applied to the Proveedor entity and its
    ''' notes field index.
    ''' </summary>
    Private Sub InicializarVariasProveedores()
        If Not _usuarioCamposProveedorMaster Is Nothing Then

            txtNombre.Text = _usuarioCamposProveedorMaster.NombreUsuarioCamposProveedorMaster.Trim

            If _usuarioCamposProveedorMaster.TestCurrentFieldValueForNull(CysaTo.UsuarioCamposProveedorMasterFieldIndex.NotasUsuarioCamposProveedorMaster) = True Then
                txtNotas.Text = String.Empty
            Else
                txtNotas.Text = _usuarioCamposProveedorMaster.NotasUsuarioCamposProveedorMaster.Trim
            End If

        Else

            txtNombre.Text = String.Empty

            txtNotas.Text = String.Empty

        End If
    End Sub

#End Region

#Region "Propiedades"


    ''' <summary>
    ''' After a successful Agregar this returns the newly created entity. For any other area it
    ''' stays Nothing unless passed to the constructor.
    ''' </summary>
    Public ReadOnly Property UsuarioCamposClienteMaster() As UsuarioCamposClienteMasterEntity
        Get
            Return Me._usuarioCamposClienteMaster
        End Get
    End Property

    ''' <summary>
    ''' Returns the Empresa entity passed to the constructor or created by AgregarEmpresa, and
    ''' Nothing for every other area.
    ''' </summary>
    Public ReadOnly Property UsuarioCamposEmpresaMaster() As UsuarioCamposEmpresaMasterEntity
        Get
            Return Me._usuarioCamposEmpresaMaster
        End Get
    End Property

    ''' <summary>
    ''' Returns the bank entity passed to the constructor or created by AgregarEntidadBanco, and
    ''' Nothing for every other area.
    ''' </summary>
    Public ReadOnly Property UsuarioCamposEntidadBancoMaster() As UsuarioCamposEntidadBancoMasterEntity
        Get
            Return Me._usuarioCamposEntidadBancoMaster
        End Get
    End Property

    ''' <summary>
    ''' Returns the EntidadCaja entity passed to the constructor or created by AgregarEntidadCaja,
    ''' and Nothing for every other area.
    ''' </summary>
    Public ReadOnly Property UsuarioCamposEntidadCajaMaster() As UsuarioCamposEntidadCajaMasterEntity
        Get
            Return Me._usuarioCamposEntidadCajaMaster
        End Get
    End Property

    ''' <summary>
    ''' Returns the Proveedor entity passed to the constructor or created by AgregarProveedor, and
    ''' Nothing for every other area.
    ''' </summary>
    Public ReadOnly Property UsuarioCamposProveedorMaster() As UsuarioCamposProveedorMasterEntity
        Get
            Return Me._usuarioCamposProveedorMaster
        End Get
    End Property


#End Region

#Region "Eventos"

    ''' <summary>
    ''' Option 1 is the Logs button added in InicializarPantalla with the F7 shortcut.
    ''' </summary>
    Protected Overrides Sub OpcionSelected(ByVal iNroDeOpcion As Integer)
        ' Any option number other than 1 does nothing.
        Select Case iNroDeOpcion
            Case 1 'Visualizar Logs
                Call ManejarVisualizarLogs()
        End Select
    End Sub

    ''' <summary>
    ''' Reads the id of the current area's entity. The button that leads here exists only in Editar
    ''' or Visualizar.
    ''' </summary>
    Private Sub ManejarVisualizarLogs()

        ' Built per area from the change-log area, the entity's id and True, then shown and
        ' disposed below.
        Dim frmLogs As frmLogsVisualizar = Nothing

        Select Case _areaCamposDeUsuarios
            Case enAreaCamposDeUsuarios.Cliente
                ' Reads the id straight from the loaded entity, so this path needs an entity from
                ' one of the entity constructors. The area-only constructor leaves the field
                ' Nothing.
                frmLogs = New frmLogsVisualizar(enDBChangeLogArea.UsuarioCampoDeUsuarioCliente, _usuarioCamposClienteMaster.IdusuarioCamposClienteMaster, True)
                Exit Select
            Case enAreaCamposDeUsuarios.Empresa
                frmLogs = New frmLogsVisualizar(enDBChangeLogArea.UsuarioCampoDeUsuarioEmpresa, _usuarioCamposEmpresaMaster.IdusuarioCamposEmpresaMaster, True)
                Exit Select
            Case enAreaCamposDeUsuarios.EntidadBanco
                frmLogs = New frmLogsVisualizar(enDBChangeLogArea.UsuarioCampoDeUsuarioEntidadBanco, _usuarioCamposEntidadBancoMaster.IdusuarioCamposEntidadBancoMaster, True)
                Exit Select
            Case enAreaCamposDeUsuarios.EntidadCaja
                frmLogs = New frmLogsVisualizar(enDBChangeLogArea.UsuarioCampoDeUsuarioEntidadCaja, _usuarioCamposEntidadCajaMaster.IdusuarioCamposEntidadCajaMaster, True)
                Exit Select
            Case enAreaCamposDeUsuarios.Proveedor
                frmLogs = New frmLogsVisualizar(enDBChangeLogArea.UsuarioCampoDeUsuarioProveedor, _usuarioCamposProveedorMaster.IdusuarioCamposProveedorMaster, True)
                Exit Select
        End Select

        ' Shown modally with this form passed as owner. Control returns here only after the log
        ' window closes.
        frmLogs.ShowDialog(Me)
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        frmLogs.Dispose()
    End Sub

    ''' <summary>
    ''' Visualizar accepts without checking. The other modes run the registered field validators,
    ''' then the area's name-uniqueness check.
    ''' </summary>
    Protected Overrides Function Validar() As Boolean

        ' Starts True and can turn False only through the And with each check.
        Dim tmpValidacion As Boolean = True

        If Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Visualizar Then
            Return True
        End If

        ' Result of the validators registered in InicializarValidacion.
        tmpValidacion = Me.CampoValidacionValidarPrimerNivel 'Validación para obligatoriedad de los campos

        Select Case _areaCamposDeUsuarios
            Case enAreaCamposDeUsuarios.Cliente
                ' And, not AndAlso, so the area check runs even when the first-level checks
                ' failed. The area check skips its database query unless txtNombre passed and is
                ' non-blank.
                tmpValidacion = tmpValidacion And Me.ValidarCliente
                Exit Select
            Case enAreaCamposDeUsuarios.Empresa
                tmpValidacion = tmpValidacion And Me.ValidarEmpresa
                Exit Select
            Case enAreaCamposDeUsuarios.EntidadBanco
                tmpValidacion = tmpValidacion And Me.ValidarEntidadBanco
                Exit Select
            Case enAreaCamposDeUsuarios.EntidadCaja
                tmpValidacion = tmpValidacion And Me.ValidarEntidadCaja
                Exit Select
            Case enAreaCamposDeUsuarios.Proveedor
                tmpValidacion = tmpValidacion And Me.ValidarProveedor
                Exit Select
        End Select

        Return tmpValidacion
    End Function

    ''' <summary>
    ''' Returns False only for a duplicate name. A name that failed the first-level checks, or is
    ''' blank, leaves this True, because Validar already holds that failure in tmpValidacion.
    ''' </summary>
    Private Function ValidarCliente() As Boolean

        Dim tmpValidacion As Boolean = True
        ' Defaults to False, but it is read only after one of the two queries has assigned it.
        Dim tmpUnico As Boolean = False

        ' The database is queried only when the name passed its first-level validation and is not
        ' blank after trimming.
        If Me.CampoValidacionPassedValidacion(txtNombre) Then
            ' A blank name skips the query: for example, a name of three spaces has a trimmed
            ' length of 0.
            If txtNombre.Text.Trim.Length > 0 Then

                ' No entity exists yet in Agregar, so -1 is passed where Editar passes the
                ' entity's own id.
                If Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Agregar Then
                    ' The name check is scoped by the selected company's id. The Empresa check
                    ' takes no company id.
                    tmpUnico = SoporteCamposDeUsuarios.VerificaCampoDeUsuarioClienteNombreUnico(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, txtNombre.Text.Trim, -1)
                Else
                    tmpUnico = SoporteCamposDeUsuarios.VerificaCampoDeUsuarioClienteNombreUnico(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, txtNombre.Text.Trim, _usuarioCamposClienteMaster.IdusuarioCamposClienteMaster)
                End If

                ' A False result from the query is the duplicate case.
                If tmpUnico = False Then
                    ' The error is attached to txtNombre and quotes the trimmed name.
                    Call Me.CampoValidacionSetError(txtNombre, SoporteDeIdiomas.TomarTextoConArgs(enIdiomaTextos.Msg_Ya_Existe_Campo_Usuario, txtNombre.Text.Trim))
                    tmpValidacion = False
                End If

            End If
        End If

        Return tmpValidacion

    End Function

    ''' <summary>
    ''' Same flow as ValidarCliente, but the Empresa query takes only the trimmed name and an id.
    ''' </summary>
    Private Function ValidarEmpresa() As Boolean

        Dim tmpValidacion As Boolean = True
        Dim tmpUnico As Boolean = False

        If Me.CampoValidacionPassedValidacion(txtNombre) Then
            If txtNombre.Text.Trim.Length > 0 Then

                If Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Agregar Then
                    ' Empresa fields are checked without a company id, unlike the other four
                    ' areas.
                    tmpUnico = SoporteCamposDeUsuarios.VerificaCampoDeUsuarioEmpresaNombreUnico(txtNombre.Text.Trim, -1)
                Else
                    ' In Editar the loaded entity's id replaces -1.
                    tmpUnico = SoporteCamposDeUsuarios.VerificaCampoDeUsuarioEmpresaNombreUnico(txtNombre.Text.Trim, _usuarioCamposEmpresaMaster.IdusuarioCamposEmpresaMaster)
                End If

                If tmpUnico = False Then
                    Call Me.CampoValidacionSetError(txtNombre, SoporteDeIdiomas.TomarTextoConArgs(enIdiomaTextos.Msg_Ya_Existe_Campo_Usuario, txtNombre.Text.Trim))
                    tmpValidacion = False
                End If

            End If
        End If

        Return tmpValidacion

    End Function

    ''' <summary>
    ''' Same flow as ValidarCliente against the bank-area names, with the selected company's id as
    ''' the first argument.
    ''' </summary>
    Private Function ValidarEntidadBanco() As Boolean

        Dim tmpValidacion As Boolean = True
        Dim tmpUnico As Boolean = False

        If Me.CampoValidacionPassedValidacion(txtNombre) Then
            If txtNombre.Text.Trim.Length > 0 Then

                If Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Agregar Then
                    tmpUnico = SoporteCamposDeUsuarios.VerificaCampoDeUsuarioEntidadBancoNombreUnico(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, txtNombre.Text.Trim, -1)
                Else
                    tmpUnico = SoporteCamposDeUsuarios.VerificaCampoDeUsuarioEntidadBancoNombreUnico(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, txtNombre.Text.Trim, _usuarioCamposEntidadBancoMaster.IdusuarioCamposEntidadBancoMaster)
                End If

                If tmpUnico = False Then
                    Call Me.CampoValidacionSetError(txtNombre, SoporteDeIdiomas.TomarTextoConArgs(enIdiomaTextos.Msg_Ya_Existe_Campo_Usuario, txtNombre.Text.Trim))
                    tmpValidacion = False
                End If

            End If
        End If

        Return tmpValidacion

    End Function

    ''' <summary>
    ''' Same flow as ValidarCliente against the EntidadCaja-area names, with the selected company's
    ''' id as the first argument.
    ''' </summary>
    Private Function ValidarEntidadCaja() As Boolean

        Dim tmpValidacion As Boolean = True
        Dim tmpUnico As Boolean = False

        If Me.CampoValidacionPassedValidacion(txtNombre) Then
            If txtNombre.Text.Trim.Length > 0 Then

                If Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Agregar Then
                    tmpUnico = SoporteCamposDeUsuarios.VerificaCampoDeUsuarioEntidadCajaNombreUnico(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, txtNombre.Text.Trim, -1)
                Else
                    tmpUnico = SoporteCamposDeUsuarios.VerificaCampoDeUsuarioEntidadCajaNombreUnico(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, txtNombre.Text.Trim, _usuarioCamposEntidadCajaMaster.IdusuarioCamposEntidadCajaMaster)
                End If

                If tmpUnico = False Then
                    Call Me.CampoValidacionSetError(txtNombre, SoporteDeIdiomas.TomarTextoConArgs(enIdiomaTextos.Msg_Ya_Existe_Campo_Usuario, txtNombre.Text.Trim))
                    tmpValidacion = False
                End If

            End If
        End If

        Return tmpValidacion

    End Function

    ''' <summary>
    ''' Same flow as ValidarCliente against the Proveedor-area names, with the selected company's id
    ''' as the first argument.
    ''' </summary>
    Private Function ValidarProveedor() As Boolean

        Dim tmpValidacion As Boolean = True
        Dim tmpUnico As Boolean = False

        If Me.CampoValidacionPassedValidacion(txtNombre) Then
            If txtNombre.Text.Trim.Length > 0 Then

                If Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Agregar Then
                    tmpUnico = SoporteCamposDeUsuarios.VerificaCampoDeUsuarioProveedorNombreUnico(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, txtNombre.Text.Trim, -1)
                Else
                    tmpUnico = SoporteCamposDeUsuarios.VerificaCampoDeUsuarioProveedorNombreUnico(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, txtNombre.Text.Trim, _usuarioCamposProveedorMaster.IdusuarioCamposProveedorMaster)
                End If

                If tmpUnico = False Then
                    Call Me.CampoValidacionSetError(txtNombre, SoporteDeIdiomas.TomarTextoConArgs(enIdiomaTextos.Msg_Ya_Existe_Campo_Usuario, txtNombre.Text.Trim))
                    tmpValidacion = False
                End If

            End If
        End If

        Return tmpValidacion

    End Function

    ''' <summary>
    ''' Saves by mode. Visualizar matches neither case and leaves tmpValidacion True.
    ''' </summary>
    Protected Overrides Function Aceptar() As Boolean

        ' Starts True, so a mode with no case below counts as accepted.
        Dim tmpValidacion As Boolean = True

        Select Case Me.ModoPantalla
            Case IBackgroundSkinBase.enModoPantalla.Agregar

                tmpValidacion = Me.Agregar()

                Exit Select
            Case IBackgroundSkinBase.enModoPantalla.Editar

                tmpValidacion = Me.Editar()

                Exit Select
        End Select

        ' The change log runs only after a successful save, and it reads the entity that Agregar*
        ' or Editar* just wrote to. In Visualizar nothing is saved, but tmpValidacion stays True,
        ' so this step still runs for the loaded entity.
        If tmpValidacion = True Then

            ' Each branch reads the area's entity field, which after Agregar* holds the newly
            ' inserted entity and after Editar* holds the edited one.
            Select Case _areaCamposDeUsuarios
                Case enAreaCamposDeUsuarios.Cliente
                    ' The company id comes from the entity's own Idempresa here, not from the
                    ' selected company used on insert. The last argument is an empty string.
                    Call Me.CampoValidacionManejarChangeLog(_usuarioCamposClienteMaster.Idempresa, _
                                                       _usuarioCamposClienteMaster.IdusuarioCamposClienteMaster, _
                                                       enDBChangeLogArea.UsuarioCampoDeUsuarioCliente, _
                                                       "")
                    Exit Select
                Case enAreaCamposDeUsuarios.Empresa
                    ' Empresa passes -1 as the company id. This area is never tied to the selected
                    ' company, as AgregarEmpresa and ValidarEmpresa also show.
                    Call Me.CampoValidacionManejarChangeLog(-1, _
                                                       _usuarioCamposEmpresaMaster.IdusuarioCamposEmpresaMaster, _
                                                       enDBChangeLogArea.UsuarioCampoDeUsuarioEmpresa, _
                                                       "")
                    Exit Select
                Case enAreaCamposDeUsuarios.EntidadBanco
                    ' Bank area: the company id and record id are both read from the entity, with
                    ' the bank change-log area.
                    Call Me.CampoValidacionManejarChangeLog(_usuarioCamposEntidadBancoMaster.Idempresa, _
                                                       _usuarioCamposEntidadBancoMaster.IdusuarioCamposEntidadBancoMaster, _
                                                       enDBChangeLogArea.UsuarioCampoDeUsuarioEntidadBanco, _
                                                       "")
                    Exit Select
                Case enAreaCamposDeUsuarios.EntidadCaja
                    ' EntidadCaja area: the company id and record id are both read from the
                    ' entity, with the EntidadCaja change-log area.
                    Call Me.CampoValidacionManejarChangeLog(_usuarioCamposEntidadCajaMaster.Idempresa, _
                                                       _usuarioCamposEntidadCajaMaster.IdusuarioCamposEntidadCajaMaster, _
                                                       enDBChangeLogArea.UsuarioCampoDeUsuarioEntidadCaja, _
                                                       "")
                    Exit Select
                Case enAreaCamposDeUsuarios.Proveedor
                    ' Proveedor area: the company id and record id are both read from the entity,
                    ' with the Proveedor change-log area.
                    Call Me.CampoValidacionManejarChangeLog(_usuarioCamposProveedorMaster.Idempresa, _
                                                       _usuarioCamposProveedorMaster.IdusuarioCamposProveedorMaster, _
                                                       enDBChangeLogArea.UsuarioCampoDeUsuarioProveedor, _
                                                       "")
                    Exit Select
            End Select

        End If


        Return tmpValidacion

    End Function


    ''' <summary>
    ''' Dispatches to the area's add method. Because tmpValidacion starts True, an area outside the
    ''' five reports success without saving.
    ''' </summary>
    Private Function Agregar() As Boolean

        Dim tmpValidacion As Boolean = True

        Select Case _areaCamposDeUsuarios
            Case enAreaCamposDeUsuarios.Cliente
                tmpValidacion = Me.AgregarCliente
                Exit Select
            Case enAreaCamposDeUsuarios.Empresa
                tmpValidacion = Me.AgregarEmpresa
                Exit Select
            Case enAreaCamposDeUsuarios.EntidadBanco
                tmpValidacion = Me.AgregarEntidadBanco
                Exit Select
            Case enAreaCamposDeUsuarios.EntidadCaja
                tmpValidacion = Me.AgregarEntidadCaja
                Exit Select
            Case enAreaCamposDeUsuarios.Proveedor
                tmpValidacion = Me.AgregarProveedor
                Exit Select
        End Select

        Return tmpValidacion

    End Function

    ''' <summary>
    ''' The field is replaced with a new entity before saving. If the save throws, the field still
    ''' holds that unsaved entity and UsuarioCamposClienteMaster returns it.
    ''' </summary>
    Private Function AgregarCliente() As Boolean

        ' Starts False. Only the line after an insert that returns without throwing sets it True.
        Dim tmpValidacion As Boolean = False
        Dim tmpComentarioErr As String = String.Empty

        ' Any entity held before is replaced, so the UsuarioCamposClienteMaster property returns
        ' this new one from here on.
        _usuarioCamposClienteMaster = New UsuarioCamposClienteMasterEntity

        _usuarioCamposClienteMaster.NombreUsuarioCamposClienteMaster = txtNombre.Text.Trim
        ' A blank notes box trims to an empty string, and that string is assigned as it is.
        _usuarioCamposClienteMaster.NotasUsuarioCamposClienteMaster = txtNotas.Text.Trim
        ' CBool reads the True or False tag set in InicializarEsRequerido. SelectedItem must not
        ' be Nothing here, and in Agregar the combo starts with no selection.
        _usuarioCamposClienteMaster.EsRequeridoUsuarioCamposClienteMaster = CBool(cboEsRequerido.SelectedItem.ItemTag)


        Try

            ' The company id is passed separately from the entity, which is new and carries none
            ' of its own at this point.
            SoporteCamposDeUsuarios.AgregarCampoDeUsuarionCliente(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, _usuarioCamposClienteMaster)

            ' Reached only when the insert call returns without an exception.
            tmpValidacion = True

        Catch ex As Exception

            ' The innermost exception message, preceded by two line breaks, is inserted into the
            ' localized error text.
            tmpComentarioErr = Environment.NewLine + Environment.NewLine + DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)

            ' Modal error box owned by this form and titled with its header. It uses the Error
            ' type, shows only an OK button, and takes empty strings for the three trailing
            ' arguments.
            Call AyudaPantalla.MostrarMensajeModal(Me, _
                                                  Me.Header, _
                                                  SoporteDeIdiomas.TomarTextoConArgs(enIdiomaTextos.Msg_Error_En_Agregar_Dato, tmpComentarioErr), _
                                                  frmMsgBox.enMsgBoxTipo.Error, _
                                                  frmMsgBox.enMsgBoxBotones.OK, _
                                                  "", _
                                                  "", "")

            ' False makes Aceptar skip the change log.
            tmpValidacion = False
        End Try

        Return tmpValidacion

    End Function

    ''' <summary>
    ''' Same steps as AgregarCliente for the bank area: a new entity, values from the controls, and
    ''' an insert with the selected company's id.
    ''' </summary>
    Private Function AgregarEntidadBanco() As Boolean

        Dim tmpValidacion As Boolean = False
        Dim tmpComentarioErr As String = String.Empty

        ' Replaces any bank entity held before, so UsuarioCamposEntidadBancoMaster returns this
        ' one.
        _usuarioCamposEntidadBancoMaster = New UsuarioCamposEntidadBancoMasterEntity

        _usuarioCamposEntidadBancoMaster.NombreUsuarioCamposEntidadBancoMaster = txtNombre.Text.Trim
        _usuarioCamposEntidadBancoMaster.NotasUsuarioCamposEntidadBancoMaster = txtNotas.Text.Trim
        _usuarioCamposEntidadBancoMaster.EsRequeridoUsuarioCamposEntidadBancoMaster = CBool(cboEsRequerido.SelectedItem.ItemTag)


        Try

            SoporteCamposDeUsuarios.AgregarCampoDeUsuarionEntidadBanco(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, _usuarioCamposEntidadBancoMaster)

            tmpValidacion = True

        Catch ex As Exception

            tmpComentarioErr = Environment.NewLine + Environment.NewLine + DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)

            Call AyudaPantalla.MostrarMensajeModal(Me, _
                                                  Me.Header, _
                                                  SoporteDeIdiomas.TomarTextoConArgs(enIdiomaTextos.Msg_Error_En_Agregar_Dato, tmpComentarioErr), _
                                                  frmMsgBox.enMsgBoxTipo.Error, _
                                                  frmMsgBox.enMsgBoxBotones.OK, _
                                                  "", _
                                                  "", "")

            ' False makes Aceptar skip the change log for this failed insert.
            tmpValidacion = False
        End Try

        Return tmpValidacion

    End Function
    ''' <summary>
    ''' Same steps as AgregarCliente for the EntidadCaja area: a new entity, values from the
    ''' controls, and an insert with the selected company's id.
    ''' </summary>
    Private Function AgregarEntidadCaja() As Boolean

        Dim tmpValidacion As Boolean = False
        Dim tmpComentarioErr As String = String.Empty

        ' Replaces any EntidadCaja entity held before, so UsuarioCamposEntidadCajaMaster returns
        ' this one.
        _usuarioCamposEntidadCajaMaster = New UsuarioCamposEntidadCajaMasterEntity

        _usuarioCamposEntidadCajaMaster.NombreUsuarioCamposEntidadCajaMaster = txtNombre.Text.Trim
        _usuarioCamposEntidadCajaMaster.NotasUsuarioCamposEntidadCajaMaster = txtNotas.Text.Trim
        _usuarioCamposEntidadCajaMaster.EsRequeridoUsuarioCamposEntidadCajaMaster = CBool(cboEsRequerido.SelectedItem.ItemTag)


        Try

            SoporteCamposDeUsuarios.AgregarCampoDeUsuarionEntidadCaja(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, _usuarioCamposEntidadCajaMaster)

            tmpValidacion = True

        Catch ex As Exception

            tmpComentarioErr = Environment.NewLine + Environment.NewLine + DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)

            Call AyudaPantalla.MostrarMensajeModal(Me, _
                                                  Me.Header, _
                                                  SoporteDeIdiomas.TomarTextoConArgs(enIdiomaTextos.Msg_Error_En_Agregar_Dato, tmpComentarioErr), _
                                                  frmMsgBox.enMsgBoxTipo.Error, _
                                                  frmMsgBox.enMsgBoxBotones.OK, _
                                                  "", _
                                                  "", "")

            tmpValidacion = False
        End Try

        Return tmpValidacion

    End Function

    ''' <summary>
    ''' Same steps as AgregarCliente, except that the insert takes only the entity and no company
    ''' id.
    ''' </summary>
    Private Function AgregarEmpresa() As Boolean

        Dim tmpValidacion As Boolean = False
        Dim tmpComentarioErr As String = String.Empty

        ' Replaces any Empresa entity held before, so UsuarioCamposEmpresaMaster returns this one.
        _usuarioCamposEmpresaMaster = New UsuarioCamposEmpresaMasterEntity

        _usuarioCamposEmpresaMaster.NombreUsuarioCamposEmpresaMaster = txtNombre.Text.Trim
        _usuarioCamposEmpresaMaster.NotasUsuarioCamposEmpresaMaster = txtNotas.Text.Trim
        _usuarioCamposEmpresaMaster.EsRequeridoUsuarioCamposEmpresaMaster = CBool(cboEsRequerido.SelectedItem.ItemTag)


        Try

            ' No company id is passed for Empresa fields, matching ValidarEmpresa.
            SoporteCamposDeUsuarios.AgregarCampoDeUsuarionEmpresa(_usuarioCamposEmpresaMaster)

            tmpValidacion = True

        Catch ex As Exception

            tmpComentarioErr = Environment.NewLine + Environment.NewLine + DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)

            Call AyudaPantalla.MostrarMensajeModal(Me, _
                                                  Me.Header, _
                                                  SoporteDeIdiomas.TomarTextoConArgs(enIdiomaTextos.Msg_Error_En_Agregar_Dato, tmpComentarioErr), _
                                                  frmMsgBox.enMsgBoxTipo.Error, _
                                                  frmMsgBox.enMsgBoxBotones.OK, _
                                                  "", _
                                                  "", "")

            tmpValidacion = False
        End Try

        Return tmpValidacion

    End Function

    ''' <summary>
    ''' Same steps as AgregarCliente for the Proveedor area, with the selected company's id passed
    ''' to the insert.
    ''' </summary>
    Private Function AgregarProveedor() As Boolean

        Dim tmpValidacion As Boolean = False
        Dim tmpComentarioErr As String = String.Empty

        ' Replaces any Proveedor entity held before, so UsuarioCamposProveedorMaster returns this
        ' one.
        _usuarioCamposProveedorMaster = New UsuarioCamposProveedorMasterEntity

        _usuarioCamposProveedorMaster.NombreUsuarioCamposProveedorMaster = txtNombre.Text.Trim
        _usuarioCamposProveedorMaster.NotasUsuarioCamposProveedorMaster = txtNotas.Text.Trim
        _usuarioCamposProveedorMaster.EsRequeridoUsuarioCamposProveedorMaster = CBool(cboEsRequerido.SelectedItem.ItemTag)


        Try

            SoporteCamposDeUsuarios.AgregarCampoDeUsuarionProveedor(SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, _usuarioCamposProveedorMaster)

            tmpValidacion = True

        Catch ex As Exception

            tmpComentarioErr = Environment.NewLine + Environment.NewLine + DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)

            Call AyudaPantalla.MostrarMensajeModal(Me, _
                                                  Me.Header, _
                                                  SoporteDeIdiomas.TomarTextoConArgs(enIdiomaTextos.Msg_Error_En_Agregar_Dato, tmpComentarioErr), _
                                                  frmMsgBox.enMsgBoxTipo.Error, _
                                                  frmMsgBox.enMsgBoxBotones.OK, _
                                                  "", _
                                                  "", "")

            tmpValidacion = False
        End Try

        Return tmpValidacion

    End Function

    ''' <summary>
    ''' Dispatches to the area's edit method. As in Agregar, an area outside the five returns True.
    ''' </summary>
    Private Function Editar() As Boolean

        Dim tmpValidacion As Boolean = True

        Select Case _areaCamposDeUsuarios
            Case enAreaCamposDeUsuarios.Cliente
                tmpValidacion = Me.EditarCliente
                Exit Select
            Case enAreaCamposDeUsuarios.Empresa
                tmpValidacion = Me.EditarEmpresa
                Exit Select
            Case enAreaCamposDeUsuarios.EntidadBanco
                tmpValidacion = Me.EditarEntidadBanco
                Exit Select
            Case enAreaCamposDeUsuarios.EntidadCaja
                tmpValidacion = Me.EditarEntidadCaja
                Exit Select
            Case enAreaCamposDeUsuarios.Proveedor
                tmpValidacion = Me.EditarProveedor
                Exit Select
        End Select

        Return tmpValidacion

    End Function

    ''' <summary>
    ''' The loaded entity is changed in place before saving, so if the save throws it keeps the
    ''' edited values. An entity must exist, which means Editar is opened through one of the entity
    ''' constructors.
    ''' </summary>
    Private Function EditarCliente() As Boolean

        Dim tmpValidacion As Boolean = False
        Dim tmpComentarioErr As String = String.Empty

        _usuarioCamposClienteMaster.NombreUsuarioCamposClienteMaster = txtNombre.Text.Trim
        _usuarioCamposClienteMaster.NotasUsuarioCamposClienteMaster = txtNotas.Text.Trim
        ' Same CBool read of the selected item's tag as in AgregarCliente.
        _usuarioCamposClienteMaster.EsRequeridoUsuarioCamposClienteMaster = CBool(cboEsRequerido.SelectedItem.ItemTag)

        Try

            ' Only the entity is passed, whereas AgregarCliente also passes the selected company's
            ' id.
            SoporteCamposDeUsuarios.EditarCampoDeUsuarionCliente(_usuarioCamposClienteMaster)

            tmpValidacion = True

        Catch ex As Exception

            tmpComentarioErr = Environment.NewLine + Environment.NewLine + DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)

            ' Uses the edit error text rather than the add text. The inner message is inserted the
            ' same way.
            Call AyudaPantalla.MostrarMensajeModal(Me, _
                                                  Me.Header, _
                                                  SoporteDeIdiomas.TomarTextoConArgs(enIdiomaTextos.Msg_Error_En_Editar_Dato, tmpComentarioErr), _
                                                  frmMsgBox.enMsgBoxTipo.Error, _
                                                  frmMsgBox.enMsgBoxBotones.OK, _
                                                  "", _
                                                  "", "")

            ' False keeps Aceptar from writing the change log for a failed edit.
            tmpValidacion = False

        End Try

        Return tmpValidacion

    End Function

    ''' <summary>
    ''' Same steps as EditarCliente for the Empresa entity: it is overwritten in place, then passed
    ''' alone to the edit call.
    ''' </summary>
    Private Function EditarEmpresa() As Boolean

        Dim tmpValidacion As Boolean = False
        Dim tmpComentarioErr As String = String.Empty

        _usuarioCamposEmpresaMaster.NombreUsuarioCamposEmpresaMaster = txtNombre.Text.Trim
        _usuarioCamposEmpresaMaster.NotasUsuarioCamposEmpresaMaster = txtNotas.Text.Trim
        _usuarioCamposEmpresaMaster.EsRequeridoUsuarioCamposEmpresaMaster = CBool(cboEsRequerido.SelectedItem.ItemTag)


        Try

            SoporteCamposDeUsuarios.EditarCampoDeUsuarionEmpresa(_usuarioCamposEmpresaMaster)

            tmpValidacion = True

        Catch ex As Exception

            tmpComentarioErr = Environment.NewLine + Environment.NewLine + DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)

            Call AyudaPantalla.MostrarMensajeModal(Me, _
                                                  Me.Header, _
                                                  SoporteDeIdiomas.TomarTextoConArgs(enIdiomaTextos.Msg_Error_En_Editar_Dato, tmpComentarioErr), _
                                                  frmMsgBox.enMsgBoxTipo.Error, _
                                                  frmMsgBox.enMsgBoxBotones.OK, _
                                                  "", _
                                                  "", "")

            tmpValidacion = False
        End Try

        Return tmpValidacion

    End Function

    ''' <summary>
    ''' Same steps as EditarCliente for the bank entity: it is overwritten in place, then passed
    ''' alone to the edit call.
    ''' </summary>
    Private Function EditarEntidadBanco() As Boolean

        Dim tmpValidacion As Boolean = False
        Dim tmpComentarioErr As String = String.Empty

        _usuarioCamposEntidadBancoMaster.NombreUsuarioCamposEntidadBancoMaster = txtNombre.Text.Trim
        _usuarioCamposEntidadBancoMaster.NotasUsuarioCamposEntidadBancoMaster = txtNotas.Text.Trim
        _usuarioCamposEntidadBancoMaster.EsRequeridoUsuarioCamposEntidadBancoMaster = CBool(cboEsRequerido.SelectedItem.ItemTag)


        Try

            SoporteCamposDeUsuarios.EditarCampoDeUsuarionEntidadBanco(_usuarioCamposEntidadBancoMaster)

            tmpValidacion = True

        Catch ex As Exception

            tmpComentarioErr = Environment.NewLine + Environment.NewLine + DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)

            Call AyudaPantalla.MostrarMensajeModal(Me, _
                                                  Me.Header, _
                                                  SoporteDeIdiomas.TomarTextoConArgs(enIdiomaTextos.Msg_Error_En_Editar_Dato, tmpComentarioErr), _
                                                  frmMsgBox.enMsgBoxTipo.Error, _
                                                  frmMsgBox.enMsgBoxBotones.OK, _
                                                  "", _
                                                  "", "")

            tmpValidacion = False
        End Try

        Return tmpValidacion

    End Function

    ''' <summary>
    ''' Same steps as EditarCliente for the EntidadCaja entity: it is overwritten in place, then
    ''' passed alone to the edit call.
    ''' </summary>
    Private Function EditarEntidadCaja() As Boolean

        Dim tmpValidacion As Boolean = False
        Dim tmpComentarioErr As String = String.Empty

        _usuarioCamposEntidadCajaMaster.NombreUsuarioCamposEntidadCajaMaster = txtNombre.Text.Trim
        _usuarioCamposEntidadCajaMaster.NotasUsuarioCamposEntidadCajaMaster = txtNotas.Text.Trim
        _usuarioCamposEntidadCajaMaster.EsRequeridoUsuarioCamposEntidadCajaMaster = CBool(cboEsRequerido.SelectedItem.ItemTag)


        Try

            SoporteCamposDeUsuarios.EditarCampoDeUsuarionEntidadCaja(_usuarioCamposEntidadCajaMaster)

            tmpValidacion = True

        Catch ex As Exception

            tmpComentarioErr = Environment.NewLine + Environment.NewLine + DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)

            Call AyudaPantalla.MostrarMensajeModal(Me, _
                                                  Me.Header, _
                                                  SoporteDeIdiomas.TomarTextoConArgs(enIdiomaTextos.Msg_Error_En_Editar_Dato, tmpComentarioErr), _
                                                  frmMsgBox.enMsgBoxTipo.Error, _
                                                  frmMsgBox.enMsgBoxBotones.OK, _
                                                  "", _
                                                  "", "")

            tmpValidacion = False
        End Try

        Return tmpValidacion

    End Function

    ''' <summary>
    ''' Same steps as EditarCliente for the Proveedor entity: it is overwritten in place, then
    ''' passed alone to the edit call.
    ''' </summary>
    Private Function EditarProveedor() As Boolean

        Dim tmpValidacion As Boolean = False
        Dim tmpComentarioErr As String = String.Empty

        _usuarioCamposProveedorMaster.NombreUsuarioCamposProveedorMaster = txtNombre.Text.Trim
        _usuarioCamposProveedorMaster.NotasUsuarioCamposProveedorMaster = txtNotas.Text.Trim
        _usuarioCamposProveedorMaster.EsRequeridoUsuarioCamposProveedorMaster = CBool(cboEsRequerido.SelectedItem.ItemTag)


        Try

            SoporteCamposDeUsuarios.EditarCampoDeUsuarionProveedor(_usuarioCamposProveedorMaster)

            tmpValidacion = True

        Catch ex As Exception

            tmpComentarioErr = Environment.NewLine + Environment.NewLine + DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)

            Call AyudaPantalla.MostrarMensajeModal(Me, _
                                                  Me.Header, _
                                                  SoporteDeIdiomas.TomarTextoConArgs(enIdiomaTextos.Msg_Error_En_Editar_Dato, tmpComentarioErr), _
                                                  frmMsgBox.enMsgBoxTipo.Error, _
                                                  frmMsgBox.enMsgBoxBotones.OK, _
                                                  "", _
                                                  "", "")

            tmpValidacion = False
        End Try

        Return tmpValidacion

    End Function

#End Region


End Class
