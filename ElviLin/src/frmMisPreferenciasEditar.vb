' A dialog where a user edits their own account data (initials, full name, language, password,
' email) and their display preferences (row height, font size, two highlight colours, decimal and
' thousands symbols, decimal count, number mask and whether the currency symbol is shown). The
' constructor loads the controls from three sources: the passed user entity, per-user config
' values read by Idusuario, and the connected user's preferences. It then registers a validator
' for every field. Validar runs generic checks and then business checks. Aceptar goes through
' Editar, which copies the fields back into the entity and writes the user row and each changed
' config value in one transaction. Five read-only flags then report which groups of settings were
' written.
Imports AlroVio
Imports RalvoNia
Imports MimeNix
Imports QuameDor
Imports DorraVik
Imports enModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla
Imports CysaTo
Imports CysaTo.EntityClasses
Imports CysaTo.HelperClasses
Imports GTAccesoCapaDatosSoporte
Imports MitaVo
Imports TelsaTra
Imports System.ComponentModel

Public Class frmMisPreferenciasEditar
    Inherits frmBase

    ''' <summary>
    '''  variables
    ''' </summary>
    ''' <remarks></remarks>
    Private _usuario As UsuarioEntity = Nothing
    ''' <summary>
    ''' All five flags stay False until Editar sets them inside its transaction, and each is exposed
    ''' by the read-only property of the same name without the "_b" prefix. The language flag
    ''' follows cboIdiomas. The presentation flag follows row height or font size. The two colour
    ''' flags follow their own combos. The currency-presentation flag follows any of the five
    ''' number-format combos (decimal symbol, decimal count, thousands symbol, mask, show currency).
    ''' </summary>
    Private _bActualIdiomaCambiar As Boolean = False
    Private _bActualPresentacionCambiar As Boolean = False
    Private _bColorParaRemanentesNegativosCambiar As Boolean = False
    Private _bColorParaLosDiasNoLaborablesCambiar As Boolean = False
    Private _bPresentacionMonedaCambiar As Boolean = False


    ''' <summary>
    ''' constructor para editar
    ''' </summary>
    ''' <param name="usuario"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal usuario As UsuarioEntity)
        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        ModoPantalla = enModoPantalla.Modificar

        ' ModoPantalla is set before this line because InicializarPantalla and
        ' InicializarValidacion test it. The entity must be stored before InicializarControles,
        ' which reads its initials, name, email, password, language key and Idusuario.
        _usuario = usuario

        ' The order matters. InicializarPantalla creates PantallaBackgroundPaint, which the layout
        ' step reads and the title step calls. Fonts and heights are applied before the layout
        ' step, which reads cboUsarSimboloMoneda.Height to size the form.
        InicializarPantalla()
        InicializarControlesPresentacionVisual()
        InicializarControlesPosicion()
        InicializarEventosDePantalla()
        ' Every combo is filled and given its initial selection here, before InicializarValidacion
        ' registers the validators for the same controls.
        InicializarControles()
        InicializarCamposTitulos()
        InicializarValidacion()

        ' This is set only after every combo is filled. The four selection-changed handlers test
        ' it, so LlevarMascara is not re-run while the constructor is still loading combos.
        ' InicializarMascara calls it once directly instead.
        EsInitializado = True
    End Sub

    ''' <summary>
    ''' Configures the dialog frame: fixed size, closable, the standard skin, a header text taken
    ''' from the language support by ID 50200, and a header icon.
    ''' </summary>
    Private Sub InicializarPantalla()

        ''inicializa pantalla
        PermiteCambiarTamano = False
        PermiteCerrar = True
        ' This must be assigned before InicializarControlesPosicion, which reads its
        ' CabeceraLineaTope, and before InicializarCamposTitulos, which calls its
        ' LlevarTextoTitulo.
        PantallaBackgroundPaint = New BackgroundSkinPantellaStandard
        Header = SoporteDeIdiomas.TomarTexto(50200)
        HeaderImage = My.Resources.UsuarioConectadoEditar_48x48

        Dim bEditarPermitido As Boolean = False
        bEditarPermitido = (ModoPantalla = enModoPantalla.Modificar Or ModoPantalla = enModoPantalla.Eliminar) And _
            SistemaPreferencias.UsuarioConectado.UsuarioTienePermisos(enDBUsuarioPermiso.CrearActualizarCapturarUsuario)

    End Sub

    ''' <summary>
    ''' Applies the shared SchemaFuente font and sizes to all fifteen input controls. The five text
    ''' boxes get Height. The ten combos get HeightFixed, plus ItemHeight for their drop-down rows,
    ''' so every field has the same height and row spacing.
    ''' </summary>
    Private Sub InicializarControlesPresentacionVisual()
        Dim font As System.Drawing.Font = Nothing
        Dim i_campo_altura As Integer = -1
        Dim i_campo_altura_texto As Integer = -1
        Dim i_campo_altura_item As Integer = -1

        ' These are read once into locals so every control below gets identical values from the
        ' schema.
        font = SchemaFuente.FuenteCamposContenido
        i_campo_altura = SchemaFuente.CampoTamano
        i_campo_altura_texto = SchemaFuente.CamposContenidoTextoTamano
        i_campo_altura_item = SchemaFuente.CampoTamanoItem

        'datos personales
        txtIniciales.Font = font
        txtNombreCompleto.Font = font
        cboIdiomas.Font = font
        txtContrasena.Font = font
        txtConfirmacionContrasena.Font = font
        txtEmail.Font = font

        ''presentacion de la informacion
        cboAlturaFilas.Font = font
        cboTamanoDeLaFuente.Font = font
        cboColorRemanenteNegativo.Font = font
        cboColorDiasNoLaborables.Font = font
        cboSimboloDecimal.Font = font
        cboNroDecimales.Font = font
        cboSimboloMillares.Font = font
        cboMascara.Font = font
        cboUsarSimboloMoneda.Font = font

        txtIniciales.Height = i_campo_altura
        txtNombreCompleto.Height = i_campo_altura
        cboIdiomas.HeightFixed = i_campo_altura
        txtContrasena.Height = i_campo_altura
        txtConfirmacionContrasena.Height = i_campo_altura
        txtEmail.Height = i_campo_altura

        ''presentacion de la informacion
        cboAlturaFilas.HeightFixed = i_campo_altura
        cboTamanoDeLaFuente.HeightFixed = i_campo_altura
        cboColorRemanenteNegativo.HeightFixed = i_campo_altura
        cboColorDiasNoLaborables.HeightFixed = i_campo_altura
        cboSimboloDecimal.HeightFixed = i_campo_altura
        cboNroDecimales.HeightFixed = i_campo_altura
        cboSimboloMillares.HeightFixed = i_campo_altura
        cboMascara.HeightFixed = i_campo_altura
        cboUsarSimboloMoneda.HeightFixed = i_campo_altura

        cboIdiomas.ItemHeight = i_campo_altura_item

        'presentacion de la informacion
        cboAlturaFilas.ItemHeight = i_campo_altura_item
        cboTamanoDeLaFuente.ItemHeight = i_campo_altura_item
        cboColorRemanenteNegativo.ItemHeight = i_campo_altura_item
        cboColorDiasNoLaborables.ItemHeight = i_campo_altura_item
        cboSimboloDecimal.ItemHeight = i_campo_altura_item
        cboNroDecimales.ItemHeight = i_campo_altura_item
        cboSimboloMillares.ItemHeight = i_campo_altura_item
        cboMascara.ItemHeight = i_campo_altura_item
        cboUsarSimboloMoneda.ItemHeight = i_campo_altura_item

    End Sub

    ''' <summary>
    ''' Lays out six rows on a grid of three 200-pixel columns. Row 1 holds the 60-pixel initials
    ''' box and a name box that fills the rest of the three columns. Row 2 holds language, password
    ''' and confirmation. Row 3 is email across all three columns. Rows 4 to 6 hold three combos
    ''' each. Row n sits at i_pantalla_top plus (n-1) times the vertical step, and each control's
    ''' Left is the previous control's right edge plus the horizontal gap.
    ''' </summary>
    Private Sub InicializarControlesPosicion()
        Dim i_pantalla_top As Integer = -1
        Dim i_pantalla_left As Integer = -1
        Dim i_campos_incr_horz As Integer = -1
        Dim i_campos_incr_vert As Integer = -1
        Dim i_campo_tamano_width As Integer = -1
        Dim i_boton_height As Integer = -1

        ' Column width is fixed here, not taken from SchemaFuente. The full-width fields and the
        ' form width below are multiples of it.
        i_campo_tamano_width = 200

        'calcula el top donde comienzan a colocar los campos
        i_pantalla_top = PantallaBackgroundPaint.CabeceraLineaTope + SchemaFuente.PantallaBorde + SchemaFuente.CamposTitulosFuenteTamano
        i_pantalla_left = SchemaFuente.PantallaBorde
        i_campos_incr_horz = SchemaFuente.PantallaControlesIncrHorz
        i_campos_incr_vert = SchemaFuente.CampoIncrementoVerticalConCabecera
        i_boton_height = SchemaFuente.BotoneHeight

        'fila 1
        'txtIniciales
        txtIniciales.Top = i_pantalla_top
        ' The left column starts at twice the border. The form width below adds the matching
        ' amount on the right.
        txtIniciales.Left = i_pantalla_left * 2
        txtIniciales.Width = 60
        txtIniciales.Enabled = True
        txtIniciales.MaxLength = 3

        'txtNombreCompleto
        txtNombreCompleto.Top = i_pantalla_top
        txtNombreCompleto.Left = txtIniciales.Left + txtIniciales.Width + i_campos_incr_horz
        ' The name box is sized to end where the third column ends. With a border of 10 and a gap
        ' of 8, the initials box is at Left 20, Width 60. The name box starts at 88 with Width 600
        ' + 16 - 68 = 548, so it ends at 636. That matches txtEmail (20 + 616) and the third
        ' column (436 + 200).
        txtNombreCompleto.Width = i_campo_tamano_width * 3 + i_campos_incr_horz * 2 - (txtIniciales.Width + i_campos_incr_horz)
        txtNombreCompleto.Enabled = True

        'fila 2
        'cboIdiomas
        cboIdiomas.Top = i_pantalla_top + i_campos_incr_vert
        cboIdiomas.Left = i_pantalla_left * 2
        cboIdiomas.Width = i_campo_tamano_width
        cboIdiomas.Enabled = True

        'txtContrasena
        txtContrasena.Top = i_pantalla_top + i_campos_incr_vert
        txtContrasena.Left = cboIdiomas.Left + cboIdiomas.Width + i_campos_incr_horz
        txtContrasena.Width = i_campo_tamano_width
        txtContrasena.Enabled = True

        'txtConfirmacionContrasena
        txtConfirmacionContrasena.Top = i_pantalla_top + i_campos_incr_vert
        txtConfirmacionContrasena.Left = txtContrasena.Left + txtContrasena.Width + i_campos_incr_horz
        txtConfirmacionContrasena.Width = i_campo_tamano_width
        txtConfirmacionContrasena.Enabled = True

        'fila 3
        'txtEmail
        txtEmail.Top = i_pantalla_top + i_campos_incr_vert * 2
        txtEmail.Left = i_pantalla_left * 2
        ' Three columns plus the two gaps between them, so email spans the same width as rows 2
        ' and 4 to 6.
        txtEmail.Width = i_campo_tamano_width * 3 + i_campos_incr_horz * 2
        txtEmail.Enabled = True

        'fila 4
        'cboAlturaFilas 
        cboAlturaFilas.Top = i_pantalla_top + (i_campos_incr_vert * 3)
        cboAlturaFilas.Left = i_pantalla_left * 2
        cboAlturaFilas.Width = i_campo_tamano_width
        cboAlturaFilas.Enabled = True

        'cboTamanoDeLaFuente 
        cboTamanoDeLaFuente.Top = i_pantalla_top + (i_campos_incr_vert * 3)
        cboTamanoDeLaFuente.Left = cboAlturaFilas.Left + cboAlturaFilas.Width + i_campos_incr_horz
        cboTamanoDeLaFuente.Width = i_campo_tamano_width
        cboTamanoDeLaFuente.Enabled = True

        'cboColorRemanenteNegativo 
        cboColorRemanenteNegativo.Top = i_pantalla_top + (i_campos_incr_vert * 3)
        ' Same left-to-right chaining as row 2, so the three combos of each of rows 4 to 6 line up
        ' under the three columns of row 2.
        cboColorRemanenteNegativo.Left = (cboTamanoDeLaFuente.Width + cboTamanoDeLaFuente.Left) + i_campos_incr_horz
        cboColorRemanenteNegativo.Width = i_campo_tamano_width
        cboColorRemanenteNegativo.Enabled = True

        'fila 5

        'cboColorDiasNoLaborables 
        cboColorDiasNoLaborables.Top = i_pantalla_top + (i_campos_incr_vert * 4)
        cboColorDiasNoLaborables.Left = i_pantalla_left * 2
        cboColorDiasNoLaborables.Width = i_campo_tamano_width
        cboColorDiasNoLaborables.Enabled = True

        'cboSimboloDecimal 
        cboSimboloDecimal.Top = i_pantalla_top + (i_campos_incr_vert * 4)
        cboSimboloDecimal.Left = (cboColorDiasNoLaborables.Width + cboColorDiasNoLaborables.Left) + i_campos_incr_horz
        cboSimboloDecimal.Width = i_campo_tamano_width
        cboSimboloDecimal.Enabled = True

        'cboNroDecimales 
        cboNroDecimales.Top = i_pantalla_top + (i_campos_incr_vert * 4)
        cboNroDecimales.Left = (cboSimboloDecimal.Width + cboSimboloDecimal.Left) + i_campos_incr_horz
        cboNroDecimales.Width = i_campo_tamano_width
        cboNroDecimales.Enabled = True

        'fila 6

        'cboSimboloMillares  
        cboSimboloMillares.Top = i_pantalla_top + (i_campos_incr_vert * 5)
        cboSimboloMillares.Left = i_pantalla_left * 2
        cboSimboloMillares.Width = i_campo_tamano_width
        cboSimboloMillares.Enabled = True

        'cboMascara  
        cboMascara.Top = i_pantalla_top + (i_campos_incr_vert * 5)
        cboMascara.Left = (cboSimboloMillares.Width + cboSimboloMillares.Left) + i_campos_incr_horz
        cboMascara.Width = i_campo_tamano_width
        cboMascara.Enabled = True

        'cboUsarSimboloMoneda  
        cboUsarSimboloMoneda.Top = i_pantalla_top + (i_campos_incr_vert * 5)
        cboUsarSimboloMoneda.Left = (cboMascara.Width + cboMascara.Left) + i_campos_incr_horz
        cboUsarSimboloMoneda.Width = i_campo_tamano_width
        cboUsarSimboloMoneda.Enabled = True

        ' The width is four borders plus three columns plus two gaps. With the numbers above that
        ' is 40 + 600 + 16 = 656, leaving 20 pixels to the right of the 636 edge, equal to the
        ' left margin. The height is the bottom of the last row plus one button height and three
        ' borders, leaving space for the buttons under the fields.
        Me.Width = (i_pantalla_left * 4) + (i_campo_tamano_width * 3) + (i_campos_incr_horz * 2)
        Me.Height = (cboUsarSimboloMoneda.Top + cboUsarSimboloMoneda.Height) + i_boton_height + (i_pantalla_left * 3)
    End Sub

    ''' <summary>
    ''' Asks the skin to draw each field's caption. The text IDs are the same ones passed to the
    ''' validators in InicializarValidacion, so a caption and its field's validator share one text.
    ''' </summary>
    Private Sub InicializarCamposTitulos()

        'datos personales
        PantallaBackgroundPaint.LlevarTextoTitulo(txtIniciales, SoporteDeIdiomas.TomarTexto(12033), True)
        PantallaBackgroundPaint.LlevarTextoTitulo(txtNombreCompleto, SoporteDeIdiomas.TomarTexto(12045), True)
        PantallaBackgroundPaint.LlevarTextoTitulo(cboIdiomas, SoporteDeIdiomas.TomarTexto(12013), True)
        PantallaBackgroundPaint.LlevarTextoTitulo(txtContrasena, SoporteDeIdiomas.TomarTexto(12022), False)
        PantallaBackgroundPaint.LlevarTextoTitulo(txtConfirmacionContrasena, SoporteDeIdiomas.TomarTexto(12046), False)
        PantallaBackgroundPaint.LlevarTextoTitulo(txtEmail, SoporteDeIdiomas.TomarTexto(12034), False)

        ''presentacion de la informacion
        PantallaBackgroundPaint.LlevarTextoTitulo(cboAlturaFilas, SoporteDeIdiomas.TomarTexto(50400), False)
        PantallaBackgroundPaint.LlevarTextoTitulo(cboTamanoDeLaFuente, SoporteDeIdiomas.TomarTexto(50408), False)
        PantallaBackgroundPaint.LlevarTextoTitulo(cboColorRemanenteNegativo, SoporteDeIdiomas.TomarTexto(50401), False)
        PantallaBackgroundPaint.LlevarTextoTitulo(cboColorDiasNoLaborables, SoporteDeIdiomas.TomarTexto(50402), False)
        PantallaBackgroundPaint.LlevarTextoTitulo(cboSimboloDecimal, SoporteDeIdiomas.TomarTexto(50404), True)
        PantallaBackgroundPaint.LlevarTextoTitulo(cboNroDecimales, SoporteDeIdiomas.TomarTexto(50405), True)
        PantallaBackgroundPaint.LlevarTextoTitulo(cboSimboloMillares, SoporteDeIdiomas.TomarTexto(50406), True)
        PantallaBackgroundPaint.LlevarTextoTitulo(cboMascara, SoporteDeIdiomas.TomarTexto(50407), True)
        PantallaBackgroundPaint.LlevarTextoTitulo(cboUsarSimboloMoneda, SoporteDeIdiomas.TomarTexto(50403), True)
    End Sub

    ''' <summary>
    ''' Registers one validator per input field, fifteen in all, unless the form is in Eliminar
    ''' mode. Text boxes use CampoValidacionTextBox with a numeric limit, and combos use
    ''' CampoValidacionComboBoxDropDownList. Every control that Validar or Editar later passes to a
    ''' CampoValidacion* call is registered here.
    ''' </summary>
    Private Sub InicializarValidacion()
        If ModoPantalla <> DorraVik.IBackgroundSkinBase.enModoPantalla.Eliminar Then
            'crea los campos a validar
            Me.CampoValidacionAgregar(New CampoValidacionTextBox(Me, errProveedor, CampoValidacionBase.enValidacionTipo.Estandard, txtIniciales, 12033, True, 5), True)
            Me.CampoValidacionAgregar(New CampoValidacionTextBox(Me, errProveedor, CampoValidacionBase.enValidacionTipo.Estandard, txtNombreCompleto, 12045, True, 49), True)
            Me.CampoValidacionAgregar(New CampoValidacionComboBoxDropDownList(Me, errProveedor, cboIdiomas, 12013, False, True), True)
            Me.CampoValidacionAgregar(New CampoValidacionTextBox(Me, errProveedor, CampoValidacionBase.enValidacionTipo.Estandard, txtContrasena, 12022, False, 12), True)
            Me.CampoValidacionAgregar(New CampoValidacionTextBox(Me, errProveedor, CampoValidacionBase.enValidacionTipo.Estandard, txtConfirmacionContrasena, 12046, False, 12), True)
            Me.CampoValidacionAgregar(New CampoValidacionTextBox(Me, errProveedor, CampoValidacionBase.enValidacionTipo.Estandard, txtEmail, 12034, False, 49), True)
            Me.CampoValidacionAgregar(New CampoValidacionComboBoxDropDownList(Me, errProveedor, cboAlturaFilas, 50400, False, False), True)
            Me.CampoValidacionAgregar(New CampoValidacionComboBoxDropDownList(Me, errProveedor, cboTamanoDeLaFuente, 50408, False, False), True)
            Me.CampoValidacionAgregar(New CampoValidacionComboBoxDropDownList(Me, errProveedor, cboColorRemanenteNegativo, 50401, False, False), True)
            Me.CampoValidacionAgregar(New CampoValidacionComboBoxDropDownList(Me, errProveedor, cboColorDiasNoLaborables, 50402, False, False), True)
            Me.CampoValidacionAgregar(New CampoValidacionComboBoxDropDownList(Me, errProveedor, cboSimboloDecimal, 50404, False, True), True)
            Me.CampoValidacionAgregar(New CampoValidacionComboBoxDropDownList(Me, errProveedor, cboNroDecimales, 50405, False, True), True)
            Me.CampoValidacionAgregar(New CampoValidacionComboBoxDropDownList(Me, errProveedor, cboSimboloMillares, 50406, False, True), True)
            Me.CampoValidacionAgregar(New CampoValidacionComboBoxDropDownList(Me, errProveedor, cboMascara, 50407, False, True), True)
            Me.CampoValidacionAgregar(New CampoValidacionComboBoxDropDownList(Me, errProveedor, cboUsarSimboloMoneda, 50403, False, True), True)
        End If
    End Sub

    Private Sub InicializarEventosDePantalla()
    End Sub

    ''' <summary>
    ''' InicializarMascara must stay last. It calls LlevarMascara, which reads the selected item of
    ''' cboSimboloDecimal, cboNroDecimales, cboSimboloMillares and cboUsarSimboloMoneda. Those
    ''' combos are filled and selected by the calls before it.
    ''' </summary>
    Private Sub InicializarControles()

        InicializarVarias()
        InicializarIdiomas()
        InicializarAlturaFilas()
        InicializarTamanaDeLaFuente()
        InicializarColorRemanenteNegativo()
        InicializarColorDiasNoLaborables()
        InicializarSimboloDecimal()
        InicializarNroDecimales()
        InicializarSimboloMillares()
        InicializarPresentarSimboloMoneda()
        InicializarMascara()
    End Sub

    ''' <summary>
    ''' Both password boxes get the stored password, so Validar's match check passes unless the user
    ''' edits only one of them.
    ''' </summary>
    Private Sub InicializarVarias()
        txtIniciales.Text = _usuario.InicialesUsuario
        txtNombreCompleto.Text = _usuario.NombreUsuario
        txtEmail.Text = _usuario.EmailUsuario
        txtContrasena.Text = _usuario.ContrasenaUsuario
        txtConfirmacionContrasena.Text = _usuario.ContrasenaUsuario

    End Sub

    ''' <summary>
    ''' Rebuilds the caption of every mask item so the drop-down previews the same sample number
    ''' under each mask. The sample is formatted with the current decimal symbol, decimal count,
    ''' thousands symbol, the item's own mask code (its ItemID), the company currency symbol and the
    ''' show-currency flag. It dereferences SelectedItem on four combos, so it may run only once
    ''' they all hold a selection. That is why the constructor reaches it only at the end of
    ''' InicializarMascara, and the handlers only after EsInitializado.
    ''' </summary>
    Private Sub LlevarMascara()
        Dim oitem As SimpleItem = Nothing
        Dim b_usar_moneda As Boolean = False
        Dim s_simbolo_decimal As String = String.Empty
        Dim i_nro_decimales As Integer = 0
        Dim s_simbolo_millares As String = String.Empty
        Dim s_simbolo_moneda As String = String.Empty

        s_simbolo_decimal = CStr(cboSimboloDecimal.SelectedItem.ItemTag)
        i_nro_decimales = cboNroDecimales.SelectedItem.ItemID
        s_simbolo_millares = CStr(cboSimboloMillares.SelectedItem.ItemTag)
        ' The currency symbol comes from the selected company, not from this user, so no field on
        ' this form changes it.
        s_simbolo_moneda = SistemaPreferencias.EmpresaSeleccionada.Empresa.MonedaEmpresa

        b_usar_moneda = CBool(cboUsarSimboloMoneda.SelectedItem.ItemTag)

        ''actualiza el texto de ejemplo de cada mascara
        For Each oitem In cboMascara.ListItems
            ' Only the display text changes. Each item keeps its mask code as ItemID, and Editar
            ' saves that code.
            oitem.LlevarIdiomaIDyNombre(-1, PresentacionNumeros.GetDoubleAsMoneyString(1234567.123456789, s_simbolo_decimal, i_nro_decimales, s_simbolo_millares, oitem.ItemID, s_simbolo_moneda, b_usar_moneda))
        Next
    End Sub

    ''' <summary>
    ''' Lists every language from SoporteDeIdiomas.TomarIdiomasDisponibles by native name. The LCID
    ''' is the third constructor argument and the IdiomaInfo is the fourth. Editar later reads the
    ''' fourth back as ItemTag and takes its KeyIdioma.
    ''' </summary>
    Private Sub InicializarIdiomas()
        Dim i_index As Integer = -1
        Dim s_key_idioma As String = String.Empty


        s_key_idioma = _usuario.IdiomaUsuario

        Dim dtListaDeIdiomas As List(Of IdiomaInfo)
        Dim oidioma_info As IdiomaInfo = Nothing


        i_index = -1

        dtListaDeIdiomas = SoporteDeIdiomas.TomarIdiomasDisponibles

        cboIdiomas.BeginUpdate()
        cboIdiomas.Clear()
        For Each oidioma_info In dtListaDeIdiomas
            ' The item whose KeyIdioma equals the user's stored key is remembered for selection.
            ' With duplicate keys the last match wins. With no match i_index stays -1 and that is
            ' what SelectedIndex receives.
            If s_key_idioma = oidioma_info.KeyIdioma Then
                i_index = cboIdiomas.AgregarItem(New SimpleItem(-1, oidioma_info.NombreNativoDeIdioma, oidioma_info.LCID, oidioma_info))
            Else
                cboIdiomas.AgregarItem(New SimpleItem(-1, oidioma_info.NombreNativoDeIdioma, oidioma_info.LCID, oidioma_info))
            End If
        Next
        cboIdiomas.EndUpdate()

        cboIdiomas.SelectedIndex = i_index

    End Sub

    ''' <summary>
    ''' Reads the row-height setting for this user from per-user config, converts it with CInt, and
    ''' casts it to enAlturaDeLaFila, replacing the Media value set in the declaration. Three items
    ''' are added in the fixed order Grande, Media, Chica, with the enum value as the third
    ''' argument. Editar writes that value back from ItemID.
    ''' </summary>
    Private Sub InicializarAlturaFilas()
        Dim i_index As Integer = -1
        Dim e_altura_filas As enAlturaDeLaFila = enAlturaDeLaFila.Media ''valor default

        ''obtiene el valor para la altura de las filas
        e_altura_filas = CType(CInt(SoporteConfigUsuario.ObtenerConfigUsuario(enDBConfigUsuarioMaster.PresentacionVisual_AlturaDeLasFilas, _usuario.Idusuario)), enAlturaDeLaFila)

        Me.cboAlturaFilas.NroItemsMostrar = 4

        'inicializa los tamaños de las filas
        cboAlturaFilas.BeginUpdate()
        cboAlturaFilas.Clear()
        ' Each If/Else adds the same item either way. Only the If branch keeps the returned index,
        ' so the item matching the stored value becomes the selection. A stored value outside the
        ' three leaves i_index at -1.
        If e_altura_filas = enAlturaDeLaFila.Grande Then
            i_index = cboAlturaFilas.AgregarItem(New SimpleItem(50600, SoporteDeIdiomas.TomarTexto(50600), enAlturaDeLaFila.Grande))
        Else
            cboAlturaFilas.AgregarItem(New SimpleItem(50600, SoporteDeIdiomas.TomarTexto(50600), enAlturaDeLaFila.Grande))
        End If

        If e_altura_filas = enAlturaDeLaFila.Media Then
            i_index = cboAlturaFilas.AgregarItem(New SimpleItem(50601, SoporteDeIdiomas.TomarTexto(50601), enAlturaDeLaFila.Media))
        Else
            cboAlturaFilas.AgregarItem(New SimpleItem(50601, SoporteDeIdiomas.TomarTexto(50601), enAlturaDeLaFila.Media))
        End If

        If e_altura_filas = enAlturaDeLaFila.Chica Then
            i_index = cboAlturaFilas.AgregarItem(New SimpleItem(50602, SoporteDeIdiomas.TomarTexto(50602), enAlturaDeLaFila.Chica))
        Else
            cboAlturaFilas.AgregarItem(New SimpleItem(50602, SoporteDeIdiomas.TomarTexto(50602), enAlturaDeLaFila.Chica))
        End If
        cboAlturaFilas.EndUpdate()

        'selecciona el indice del combo de tamaño de fila.
        cboAlturaFilas.SelectedIndex = i_index

    End Sub

    ''' <summary>
    ''' Mirrors InicializarAlturaFilas for the font size. It uses the enTamanoDeLaFuente values, the
    ''' TamanoDeLaFuente config key, and the same three text IDs 50600 to 50602 for the captions.
    ''' </summary>
    Private Sub InicializarTamanaDeLaFuente()
        Dim i_index As Integer = -1
        Dim e_altura_fuente As enTamanoDeLaFuente = enTamanoDeLaFuente.Media ''valor default

        ''obtiene el valor para el tamaño de la fuente
        e_altura_fuente = CType(CInt(SoporteConfigUsuario.ObtenerConfigUsuario(enDBConfigUsuarioMaster.PresentacionVisual_TamanoDeLaFuente, _usuario.Idusuario)), enTamanoDeLaFuente)

        Me.cboTamanoDeLaFuente.NroItemsMostrar = 4

        'inicializa los tamaños de la fuente
        cboTamanoDeLaFuente.BeginUpdate()
        cboTamanoDeLaFuente.Clear()
        If e_altura_fuente = enTamanoDeLaFuente.Grande Then
            i_index = cboTamanoDeLaFuente.AgregarItem(New SimpleItem(50600, SoporteDeIdiomas.TomarTexto(50600), enTamanoDeLaFuente.Grande))
        Else
            cboTamanoDeLaFuente.AgregarItem(New SimpleItem(50600, SoporteDeIdiomas.TomarTexto(50600), enTamanoDeLaFuente.Grande))
        End If

        If e_altura_fuente = enTamanoDeLaFuente.Media Then
            i_index = cboTamanoDeLaFuente.AgregarItem(New SimpleItem(50601, SoporteDeIdiomas.TomarTexto(50601), enTamanoDeLaFuente.Media))
        Else
            cboTamanoDeLaFuente.AgregarItem(New SimpleItem(50601, SoporteDeIdiomas.TomarTexto(50601), enTamanoDeLaFuente.Media))
        End If

        If e_altura_fuente = enTamanoDeLaFuente.Chica Then
            i_index = cboTamanoDeLaFuente.AgregarItem(New SimpleItem(50602, SoporteDeIdiomas.TomarTexto(50602), enTamanoDeLaFuente.Chica))
        Else
            cboTamanoDeLaFuente.AgregarItem(New SimpleItem(50602, SoporteDeIdiomas.TomarTexto(50602), enTamanoDeLaFuente.Chica))
        End If
        cboTamanoDeLaFuente.EndUpdate()

        'selecciona el indice del combo de tamaño de la fuente.
        cboTamanoDeLaFuente.SelectedIndex = i_index

    End Sub

    ''' <summary>
    ''' Fills the negative-remainder colour combo with five fixed integer colour values. Each value
    ''' is both the item's third constructor argument, read back as ItemID and written as text by
    ''' Editar, and the source of its swatch. The stored config value is converted with
    ''' Convert.ToInt32 and compared with each of the five. If none matches, i_index stays -1.
    ''' </summary>
    Private Sub InicializarColorRemanenteNegativo()
        Dim i_index As Integer = -1
        Dim i_color As Integer = -1

        i_color = Convert.ToInt32(SoporteConfigUsuario.ObtenerConfigUsuario(enDBConfigUsuarioMaster.AspectoGrafico_ColorParaLosRemanentesNegativos, _usuario.Idusuario))

        Me.cboColorRemanenteNegativo.NroItemsMostrar = 4

        cboColorRemanenteNegativo.BeginUpdate()
        cboColorRemanenteNegativo.Clear()

        If i_color = 255 Then
            ' Color.FromArgb with a single integer builds the swatch colour. DrawColorImage uses
            ' only its R, G and B.
            i_index = Me.cboColorRemanenteNegativo.AgregarItem(New SimpleItem(17800, SoporteDeIdiomas.TomarTexto(17800), 255, DrawColorImage(Color.FromArgb(255))))
        Else
            Me.cboColorRemanenteNegativo.AgregarItem(New SimpleItem(17800, SoporteDeIdiomas.TomarTexto(17800), 255, DrawColorImage(Color.FromArgb(255))))
        End If

        If i_color = 16711680 Then
            i_index = Me.cboColorRemanenteNegativo.AgregarItem(New SimpleItem(17801, SoporteDeIdiomas.TomarTexto(17801), 16711680, DrawColorImage(Color.FromArgb(16711680))))
        Else
            Me.cboColorRemanenteNegativo.AgregarItem(New SimpleItem(17801, SoporteDeIdiomas.TomarTexto(17801), 16711680, DrawColorImage(Color.FromArgb(16711680))))
        End If

        If i_color = 49152 Then
            i_index = Me.cboColorRemanenteNegativo.AgregarItem(New SimpleItem(17802, SoporteDeIdiomas.TomarTexto(17802), 49152, DrawColorImage(Color.FromArgb(49152))))
        Else
            Me.cboColorRemanenteNegativo.AgregarItem(New SimpleItem(17802, SoporteDeIdiomas.TomarTexto(17802), 49152, DrawColorImage(Color.FromArgb(49152))))
        End If

        If i_color = 16776960 Then
            i_index = Me.cboColorRemanenteNegativo.AgregarItem(New SimpleItem(17803, SoporteDeIdiomas.TomarTexto(17803), 16776960, DrawColorImage(Color.FromArgb(16776960))))
        Else
            Me.cboColorRemanenteNegativo.AgregarItem(New SimpleItem(17803, SoporteDeIdiomas.TomarTexto(17803), 16776960, DrawColorImage(Color.FromArgb(16776960))))
        End If

        If i_color = 0 Then
            i_index = Me.cboColorRemanenteNegativo.AgregarItem(New SimpleItem(17804, SoporteDeIdiomas.TomarTexto(17804), 0, DrawColorImage(Color.FromArgb(0))))
        Else
            Me.cboColorRemanenteNegativo.AgregarItem(New SimpleItem(17804, SoporteDeIdiomas.TomarTexto(17804), 0, DrawColorImage(Color.FromArgb(0))))
        End If

        cboColorRemanenteNegativo.EndUpdate()
        cboColorRemanenteNegativo.SelectedIndex = i_index

    End Sub

    ''' <summary>
    ''' Same five colours, captions and matching rule as InicializarColorRemanenteNegativo. Only the
    ''' combo and the config key (the non-working-days colour) differ.
    ''' </summary>
    Private Sub InicializarColorDiasNoLaborables()
        Dim i_index As Integer = -1
        Dim i_color As Integer = -1

        i_color = Convert.ToInt32(SoporteConfigUsuario.ObtenerConfigUsuario(enDBConfigUsuarioMaster.AspectoGrafico_ColorParaLosDiasNoLaborables, _usuario.Idusuario))
        Me.cboColorDiasNoLaborables.NroItemsMostrar = 4

        cboColorDiasNoLaborables.BeginUpdate()
        cboColorDiasNoLaborables.Clear()

        If i_color = 255 Then
            i_index = Me.cboColorDiasNoLaborables.AgregarItem(New SimpleItem(17800, SoporteDeIdiomas.TomarTexto(17800), 255, DrawColorImage(Color.FromArgb(255))))
        Else
            Me.cboColorDiasNoLaborables.AgregarItem(New SimpleItem(17800, SoporteDeIdiomas.TomarTexto(17800), 255, DrawColorImage(Color.FromArgb(255))))
        End If

        If i_color = 16711680 Then
            i_index = Me.cboColorDiasNoLaborables.AgregarItem(New SimpleItem(17801, SoporteDeIdiomas.TomarTexto(17801), 16711680, DrawColorImage(Color.FromArgb(16711680))))
        Else
            Me.cboColorDiasNoLaborables.AgregarItem(New SimpleItem(17801, SoporteDeIdiomas.TomarTexto(17801), 16711680, DrawColorImage(Color.FromArgb(16711680))))
        End If

        If i_color = 49152 Then
            i_index = Me.cboColorDiasNoLaborables.AgregarItem(New SimpleItem(17802, SoporteDeIdiomas.TomarTexto(17802), 49152, DrawColorImage(Color.FromArgb(49152))))
        Else
            Me.cboColorDiasNoLaborables.AgregarItem(New SimpleItem(17802, SoporteDeIdiomas.TomarTexto(17802), 49152, DrawColorImage(Color.FromArgb(49152))))
        End If

        If i_color = 16776960 Then
            i_index = Me.cboColorDiasNoLaborables.AgregarItem(New SimpleItem(17803, SoporteDeIdiomas.TomarTexto(17803), 16776960, DrawColorImage(Color.FromArgb(16776960))))
        Else
            Me.cboColorDiasNoLaborables.AgregarItem(New SimpleItem(17803, SoporteDeIdiomas.TomarTexto(17803), 16776960, DrawColorImage(Color.FromArgb(16776960))))
        End If

        If i_color = 0 Then
            i_index = Me.cboColorDiasNoLaborables.AgregarItem(New SimpleItem(17804, SoporteDeIdiomas.TomarTexto(17804), 0, DrawColorImage(Color.FromArgb(0))))
        Else
            Me.cboColorDiasNoLaborables.AgregarItem(New SimpleItem(17804, SoporteDeIdiomas.TomarTexto(17804), 0, DrawColorImage(Color.FromArgb(0))))
        End If

        cboColorDiasNoLaborables.EndUpdate()
        cboColorDiasNoLaborables.SelectedIndex = i_index
    End Sub

    ''' <summary>
    ''' The decimal symbol comes from the connected user's preferences in SistemaPreferencias, not
    ''' from the per-user config read for the combos above. Each item carries the symbol itself as
    ''' ItemTag, which LlevarMascara, Validar and Editar read. The numbers 1 and 2 are its ItemID.
    ''' </summary>
    Private Sub InicializarSimboloDecimal()

        Dim i_index As Integer = -1
        Dim i_item_index_seleccionado As Integer = -1
        Dim s_simbolo_decimal As String = String.Empty

        s_simbolo_decimal = SistemaPreferencias.UsuarioConectado.SimboloDecimal

        cboSimboloDecimal.NroItemsMostrar = 6
        'cboSimboloDecimal
        cboSimboloDecimal.BeginUpdate()
        cboSimboloDecimal.Clear()
        If s_simbolo_decimal = "." Then
            i_item_index_seleccionado = cboSimboloDecimal.AgregarItem(New SimpleItem(-1, ".", 1, "."))
        Else
            cboSimboloDecimal.AgregarItem(New SimpleItem(-1, ".", 1, "."))
        End If

        If s_simbolo_decimal = "," Then
            i_item_index_seleccionado = cboSimboloDecimal.AgregarItem(New SimpleItem(-1, ",", 2, ","))
        Else
            cboSimboloDecimal.AgregarItem(New SimpleItem(-1, ",", 2, ","))
        End If

        cboSimboloDecimal.EndUpdate()

        ' An unrecognised stored symbol falls back to index 0, the "." item, instead of leaving
        ' the combo unselected.
        If i_item_index_seleccionado >= 0 Then
            cboSimboloDecimal.SelectedIndex = i_item_index_seleccionado
        Else
            cboSimboloDecimal.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Adds the counts 0 to 10 in order with each count as ItemID. Because of that order the item
    ''' index equals the count, which is why NroDecimales can be assigned straight to SelectedIndex.
    ''' For example, a stored 2 selects the item "2".
    ''' </summary>
    Private Sub InicializarNroDecimales()
        Dim i As Integer = -1
        Dim usuario_conectado As UsuarioConectado = Nothing

        usuario_conectado = SistemaPreferencias.UsuarioConectado

        cboNroDecimales.NroItemsMostrar = 6
        cboNroDecimales.BeginUpdate()
        cboNroDecimales.Clear()
        For i = 0 To 10
            cboNroDecimales.AgregarItem(New SimpleItem(-1, i.ToString, i))
        Next
        cboNroDecimales.EndUpdate()
        cboNroDecimales.SelectedIndex = usuario_conectado.NroDecimales

    End Sub

    ''' <summary>
    ''' Offers six thousands separators, each carrying the character as ItemTag, from the connected
    ''' user's preferences. An unknown stored value selects index 0, ".". If the decimal combo also
    ''' fell back to ".", both combos show "." and Validar rejects the pair until one is changed.
    ''' </summary>
    Private Sub InicializarSimboloMillares()

        Dim i_index As Integer = -1
        Dim i_item_index_seleccionado As Integer = -1
        Dim s_simbolo_millares As String = String.Empty

        s_simbolo_millares = SistemaPreferencias.UsuarioConectado.SimboloMillares

        cboSimboloMillares.NroItemsMostrar = 4
        cboSimboloMillares.BeginUpdate()
        cboSimboloMillares.Clear()
        If s_simbolo_millares = "." Then
            i_item_index_seleccionado = cboSimboloMillares.AgregarItem(New SimpleItem(-1, ".", 1, "."))
        Else
            cboSimboloMillares.AgregarItem(New SimpleItem(-1, ".", 1, "."))
        End If

        If s_simbolo_millares = "," Then
            i_item_index_seleccionado = cboSimboloMillares.AgregarItem(New SimpleItem(-1, ",", 2, ","))
        Else
            cboSimboloMillares.AgregarItem(New SimpleItem(-1, ",", 2, ","))
        End If

        If s_simbolo_millares = ":" Then
            i_item_index_seleccionado = cboSimboloMillares.AgregarItem(New SimpleItem(-1, ":", 3, ":"))
        Else
            cboSimboloMillares.AgregarItem(New SimpleItem(-1, ":", 3, ":"))
        End If

        If s_simbolo_millares = ";" Then
            i_item_index_seleccionado = cboSimboloMillares.AgregarItem(New SimpleItem(-1, ";", 4, ";"))
        Else
            cboSimboloMillares.AgregarItem(New SimpleItem(-1, ";", 4, ";"))
        End If

        If s_simbolo_millares = "-" Then
            i_item_index_seleccionado = cboSimboloMillares.AgregarItem(New SimpleItem(-1, "-", 5, "-"))
        Else
            cboSimboloMillares.AgregarItem(New SimpleItem(-1, "-", 5, "-"))
        End If

        If s_simbolo_millares = "_" Then
            i_item_index_seleccionado = cboSimboloMillares.AgregarItem(New SimpleItem(-1, "_", 6, "_"))
        Else
            cboSimboloMillares.AgregarItem(New SimpleItem(-1, "_", 6, "_"))
        End If

        cboSimboloMillares.EndUpdate()

        If i_item_index_seleccionado >= 0 Then
            cboSimboloMillares.SelectedIndex = i_item_index_seleccionado
        Else
            cboSimboloMillares.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' Offers the mask codes 0, 2 and 3 as ItemID, with empty captions that LlevarMascara fills at
    ''' the end. The Select Case keeps the index of the item matching the connected user's Mascara.
    ''' For example, Mascara 2 keeps index 1. Any other stored code leaves i_mascara_force at -1, so
    ''' index 0 (code 0) is selected.
    ''' </summary>
    Private Sub InicializarMascara()
        Dim i_mascara_force As Integer = -1
        Dim usuario_conectado As UsuarioConectado = Nothing

        usuario_conectado = SistemaPreferencias.UsuarioConectado

        cboMascara.BeginUpdate()
        cboMascara.Clear()
        Select Case usuario_conectado.Mascara
            Case 0
                i_mascara_force = cboMascara.AgregarItem(New SimpleItem(-1, String.Empty, 0))
                cboMascara.AgregarItem(New SimpleItem(-1, String.Empty, 2))
                cboMascara.AgregarItem(New SimpleItem(-1, String.Empty, 3))
            Case 2
                cboMascara.AgregarItem(New SimpleItem(-1, String.Empty, 0))
                i_mascara_force = cboMascara.AgregarItem(New SimpleItem(-1, String.Empty, 2))
                cboMascara.AgregarItem(New SimpleItem(-1, String.Empty, 3))
            Case 3
                cboMascara.AgregarItem(New SimpleItem(-1, String.Empty, 0))
                cboMascara.AgregarItem(New SimpleItem(-1, String.Empty, 2))
                i_mascara_force = cboMascara.AgregarItem(New SimpleItem(-1, String.Empty, 3))
            Case Else
                cboMascara.AgregarItem(New SimpleItem(-1, String.Empty, 0))
                cboMascara.AgregarItem(New SimpleItem(-1, String.Empty, 2))
                cboMascara.AgregarItem(New SimpleItem(-1, String.Empty, 3))
        End Select
        cboMascara.EndUpdate()

        If i_mascara_force >= 0 Then
            cboMascara.SelectedIndex = i_mascara_force
        Else
            cboMascara.SelectedIndex = 0
        End If

        ' This fills the preview captions once, now that all four source combos and this combo are
        ' loaded.
        LlevarMascara()

    End Sub

    ''' <summary>
    ''' Adds a No item (ItemID 0, ItemTag False) and a Yes item (ItemID 1, ItemTag True), with
    ''' captions from AyudaGeneral. The item matching the connected user's PresentarMoneda is
    ''' selected. LlevarMascara reads the ItemTag with CBool, and Editar saves the ItemID as "0" or
    ''' "1".
    ''' </summary>
    Private Sub InicializarPresentarSimboloMoneda()
        Dim i_mascara_force As Integer = -1
        Dim usuario_conectado As UsuarioConectado = Nothing

        usuario_conectado = SistemaPreferencias.UsuarioConectado

        cboUsarSimboloMoneda.BeginUpdate()
        cboUsarSimboloMoneda.Clear()

        If usuario_conectado.PresentarMoneda Then
            cboUsarSimboloMoneda.AgregarItem(New SimpleItem(AyudaGeneral.ObtenerBooleanComoIdiomaID(False), AyudaGeneral.ObtenerBooleanComoString(False), 0, False))
            i_mascara_force = cboUsarSimboloMoneda.AgregarItem(New SimpleItem(AyudaGeneral.ObtenerBooleanComoIdiomaID(True), AyudaGeneral.ObtenerBooleanComoString(True), 1, True))
        Else
            i_mascara_force = cboUsarSimboloMoneda.AgregarItem(New SimpleItem(AyudaGeneral.ObtenerBooleanComoIdiomaID(False), AyudaGeneral.ObtenerBooleanComoString(False), 0, False))
            cboUsarSimboloMoneda.AgregarItem(New SimpleItem(AyudaGeneral.ObtenerBooleanComoIdiomaID(True), AyudaGeneral.ObtenerBooleanComoString(True), 1, True))
        End If

        cboUsarSimboloMoneda.EndUpdate()

        If i_mascara_force >= 0 Then
            cboUsarSimboloMoneda.SelectedIndex = i_mascara_force
        Else
            cboUsarSimboloMoneda.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Draws a 27×20 colour swatch: a rounded rectangle with a vertical gradient from a lighter
    ''' shade to a darker one, outlined in a much darker shade. Border channels are lowered by 125,
    ''' the top colour raised by 60, and the bottom colour lowered by 60, each clamped to 0 to 255.
    ''' For R=200, G=30, B=0 this gives border (75,0,0), top (255,90,60) and bottom (140,0,0). Only
    ''' R, G and B are used, so the result is opaque whatever the input's alpha.
    ''' </summary>
    Private Function DrawColorImage(ByVal color As Color) As Bitmap
        Dim bmp As New Bitmap(27, 20)
        Dim graphics As Graphics = Graphics.FromImage(bmp)
        Dim border_color As Color = Nothing
        Dim up_color As Color = Nothing
        Dim down_color As Color = Nothing
        Dim o_drawing_rects As New RoundedCornersDrawing

        up_color = Nothing
        down_color = Nothing
        border_color = Nothing

        Dim i_tint_border As Integer = 125
        Dim i_tint_others As Integer = 60

        Dim i_red As Integer = -1
        Dim i_green As Integer = -1
        Dim i_blue As Integer = -1

        i_red = -1
        i_green = -1
        i_blue = -1


        'calcula el borde
        If color.R - i_tint_border < 0 Then
            i_red = 0
        Else
            i_red = color.R - i_tint_border
        End If

        If color.G - i_tint_border < 0 Then
            i_green = 0
        Else
            i_green = color.G - i_tint_border
        End If

        If color.B - i_tint_border < 0 Then
            i_blue = 0
        Else
            i_blue = color.B - i_tint_border
        End If
        border_color = System.Drawing.Color.FromArgb(i_red, i_green, i_blue)

        'calcula el arriba
        If color.R + i_tint_others > 255 Then
            i_red = 255
        Else
            i_red = color.R + i_tint_others
        End If

        If color.G + i_tint_others > 255 Then
            i_green = 255
        Else
            i_green = color.G + i_tint_others
        End If

        If color.B + i_tint_others > 255 Then
            i_blue = 255
        Else
            i_blue = color.B + i_tint_others
        End If
        up_color = System.Drawing.Color.FromArgb(i_red, i_green, i_blue)

        'calcula el abajo
        If color.R - i_tint_others < 0 Then
            i_red = 0
        Else
            i_red = color.R - i_tint_others
        End If

        If color.G - i_tint_others < 0 Then
            i_green = 0
        Else
            i_green = color.G - i_tint_others
        End If

        If color.B - i_tint_others < 0 Then
            i_blue = 0
        Else
            i_blue = color.B - i_tint_others
        End If
        down_color = System.Drawing.Color.FromArgb(i_red, i_green, i_blue)

        ' Anti-aliasing smooths the rounded corners of the swatch.
        graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias


        ' The rectangle spans x 1 to 26 and y 3 to 16 inside the 27×20 bitmap, leaving a small
        ' margin around the swatch.
        o_drawing_rects.DrawRectangle(graphics, New System.Drawing.Rectangle(1, 3, 25, 13), up_color, down_color, Drawing2D.LinearGradientMode.Vertical, border_color, 1, 4.0)


        ' Only the Graphics is disposed here. The bitmap is returned and stays with the SimpleItem
        ' that displays it.
        graphics.Dispose()
        Return bmp
    End Function

#Region " Eventos de los controles "

    ''' <summary>
    ''' The four combos that feed LlevarMascara each re-render the mask previews when their
    ''' selection changes. cboMascara needs no handler because each of its items already shows its
    ''' own preview. The EsInitializado guard stops this during construction, when the other combos
    ''' may not yet hold items.
    ''' </summary>
    Private Sub _cboNroDecimalesOnSelectedItemChanged(ByVal sender As MimeNix.GTComboBoxDropDownList, ByVal item As RalvoNia.SimpleItem) Handles cboNroDecimales.OnSelectedItemChanged
        If Me.EsInitializado Then LlevarMascara()
    End Sub

    Private Sub _cboSimboloDecimalTextChanged(ByVal sender As MimeNix.GTComboBoxDropDownList, ByVal item As RalvoNia.SimpleItem) Handles cboSimboloDecimal.OnSelectedItemChanged
        If Me.EsInitializado Then LlevarMascara()
    End Sub

    Private Sub _cboSimboloMillaresTextChanged(ByVal sender As MimeNix.GTComboBoxDropDownList, ByVal item As RalvoNia.SimpleItem) Handles cboSimboloMillares.OnSelectedItemChanged
        If Me.EsInitializado Then LlevarMascara()
    End Sub

    Private Sub _cboUsarSimboloMonedaOnSelectedItemChanged(ByVal sender As MimeNix.GTComboBoxDropDownList, ByVal item As RalvoNia.SimpleItem) Handles cboUsarSimboloMoneda.OnSelectedItemChanged
        If Me.EsInitializado Then LlevarMascara()
    End Sub

#End Region

    ''' <summary>
    ''' Returns the entity given to the constructor. Editar writes the form values into it before
    ''' the save transaction, so after Aceptar it carries the edited initials, name, email, language
    ''' and password.
    ''' </summary>
    Public ReadOnly Property Usuario() As UsuarioEntity
        Get
            Return _usuario
        End Get
    End Property

    ''' <summary>
    ''' True once Editar has run with a changed language selection. The language itself is saved as
    ''' part of the user row, not as a config value.
    ''' </summary>
    Public ReadOnly Property ActualIdiomaCambiar() As Boolean
        Get
            Return _bActualIdiomaCambiar
        End Get
    End Property

    ''' <summary>
    ''' True if Editar wrote the row height, the font size, or both.
    ''' </summary>
    Public ReadOnly Property ActualPresentacionCambiar() As Boolean
        Get
            Return _bActualPresentacionCambiar
        End Get
    End Property

    ''' <summary>
    ''' True if Editar wrote a new negative-remainder colour.
    ''' </summary>
    Public ReadOnly Property ColorParaRemanentesNegativosCambiar() As Boolean
        Get
            Return _bColorParaRemanentesNegativosCambiar
        End Get
    End Property

    ''' <summary>
    ''' True if Editar wrote a new non-working-days colour.
    ''' </summary>
    Public ReadOnly Property ColorParaLosDiasNoLaborablesCambiar() As Boolean
        Get
            Return _bColorParaLosDiasNoLaborablesCambiar
        End Get
    End Property

    ''' <summary>
    ''' True if Editar wrote any of the decimal symbol, decimal count, thousands symbol, mask or
    ''' show-currency settings.
    ''' </summary>
    Public ReadOnly Property PresentacionMonedaCambiar() As Boolean
        Get
            Return _bPresentacionMonedaCambiar
        End Get
    End Property

    ''' <summary>
    ''' para manejar cuando selecciona una opcion.
    ''' </summary>
    ''' <param name="iNroDeOpcion"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub OpcionSelected(ByVal iNroDeOpcion As Integer)
        ' Only option number 1 is handled. Any other number does nothing.
        Select Case iNroDeOpcion
            Case 1
                ManejarVisualizarLogs()
        End Select
    End Sub

    ''' <summary>
    ''' Opens the change-log viewer modally for the user-maintenance area, filtered to this user's
    ''' Idusuario, and disposes it once it closes, since ShowDialog does not dispose the form.
    ''' </summary>
    Private Sub ManejarVisualizarLogs()
        Dim frm_logs_visualizar As frmLogsVisualizar = Nothing

        frm_logs_visualizar = New frmLogsVisualizar(enDBChangeLogArea.mantenimiento_usuarios, _usuario.Idusuario, True)
        frm_logs_visualizar.ShowDialog(Me)
        frm_logs_visualizar.Dispose()
    End Sub

    ''' <summary>
    ''' Valida los datos
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides Function Validar() As Boolean
        Dim bValido As Boolean = True
        Dim bIniciales_son_unicas As Boolean = False
        Dim s_campos_invalidos As String = String.Empty

        ''valores sin cambiar
        If ModoPantalla = enModoPantalla.Eliminar Then
            ' In Eliminar mode nothing is checked and the form is reported valid.
            Return True

        End If

        'validaciones de primer nivel
        bValido = Me.CampoValidacionValidarPrimerNivel

        ''validaciones de negocios
        If Me.CampoValidacionPassedValidacion(txtIniciales) AndAlso _
            txtIniciales.Text.Trim().Length > 0 Then
            ' Each business check runs only for fields that passed their first-level check, so a
            ' field does not get two errors. Empty initials are also skipped. The trimmed text and
            ' this user's Idusuario go to VerificaUsuarioInicialesONombreUnico. A False result
            ' marks the field with text 16024, which has the initials inserted.
            bIniciales_son_unicas = SoporteUsuarios.VerificaUsuarioInicialesONombreUnico(txtIniciales.Text.Trim, _usuario.Idusuario)

            If Not bIniciales_son_unicas Then
                Me.CampoValidacionSetError(Me.txtIniciales, SoporteDeIdiomas.TomarTextoConArgs(16024, txtIniciales.Text.Trim))
                bValido = False
            End If
        End If

        If Me.CampoValidacionPassedValidacion(txtNombreCompleto) AndAlso _
            txtNombreCompleto.Text.Trim().Length > 0 Then
            ' The same uniqueness helper is applied to the full name, with text 16023. The local
            ' named for the initials is reused to hold this result.
            bIniciales_son_unicas = SoporteUsuarios.VerificaUsuarioInicialesONombreUnico(txtNombreCompleto.Text.Trim, _usuario.Idusuario)

            If Not bIniciales_son_unicas Then
                Me.CampoValidacionSetError(Me.txtNombreCompleto, SoporteDeIdiomas.TomarTextoConArgs(16023, txtNombreCompleto.Text.Trim))
                bValido = False
            End If
        End If

        ''valida la confirmacion de contraseña si las contraseñas no son iguales devuelve error
        If Me.CampoValidacionPassedValidacion(txtContrasena) And Me.CampoValidacionPassedValidacion(txtConfirmacionContrasena) Then
            ' The raw, untrimmed texts are compared. A mismatch is reported on the confirmation
            ' box, not on the password box.
            If txtContrasena.Text <> txtConfirmacionContrasena.Text Then
                Me.CampoValidacionSetError(Me.txtConfirmacionContrasena, SoporteDeIdiomas.TomarTexto(16025))
                bValido = False
            End If
        End If

        If Me.CampoValidacionPassedValidacion(txtEmail) And txtEmail.Text.Trim.Length > 0 Then
            ' ValidarEmailAddress returns its message through s_campos_invalidos, and that message
            ' becomes the field's error text. An empty email is not checked.
            If Not SoporteEmail.ValidarEmailAddress(txtEmail.Text.Trim, s_campos_invalidos) Then
                Me.CampoValidacionSetError(Me.txtEmail, s_campos_invalidos)
                bValido = False
            End If
        End If

        ''valida que el simbolo decimal y el de millares no sean iguales 
        If Me.CampoValidacionPassedValidacion(cboSimboloDecimal) And Me.CampoValidacionPassedValidacion(cboSimboloMillares) Then
            ' The two separators must differ. For example, "," chosen in both combos fails, and
            ' the error (text 50406's field, message 51600) is put on cboSimboloMillares.
            If CStr(cboSimboloDecimal.SelectedItem.ItemTag) = CStr(cboSimboloMillares.SelectedItem.ItemTag) Then
                ''error ambos son iguales y no se permite
                Me.CampoValidacionSetError(Me.cboSimboloMillares, SoporteDeIdiomas.TomarTexto(51600))
                bValido = False
            End If
        End If

        ' No check stops the others. bValido only ever goes from True to False, so one pass marks
        ' every failing field.
        Return bValido
    End Function


    ''' <summary>
    ''' para manejar si el usuario eligio Aceptar y se llevo acabo la operacion satisfactoriamente
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides Function Aceptar() As Boolean
        ' Aceptar succeeds only when Editar has committed the whole transaction.
        Dim bAceptado As Boolean = True

        bAceptado = Editar()

        If bAceptado Then
            ' The change log for this user in the user-maintenance area is written only after a
            ' successful save, never after a rollback.
            Me.CampoValidacionManejarChangeLog(-1, _usuario.Idusuario, enDBChangeLogArea.mantenimiento_usuarios, "")
        End If

        Return bAceptado
    End Function

#Region " pantalla men principal function "

    ''' <summary>
    ''' Saves the form's values. It first copies the personal fields into _usuario. Then, in one
    ''' transaction, it writes the user row and each changed preference with
    ''' SoporteConfigUsuario.EditarConfigUsuario, setting the matching flag. Any exception rolls
    ''' everything back and shows an error, and the method returns False.
    ''' </summary>
    Private Function Editar() As Boolean
        Dim bAceptado As Boolean = False
        ''usuario de empresas
        Dim usuario_empresa As EmpresaUsuarioEntity = Nothing
        Dim pantalla_asignar_permisos_new_combo_activar_o_desactivar As SimpleItemCheckList = Nothing
        Dim pantalla_asignar_permisos_original_combo_activar_o_desactivar As SimpleItemCheckList = Nothing
        Dim usuario_empresa_new As EmpresaUsuarioEntity = Nothing
        Dim dt_permisos As List(Of EmpresaUsuarioEntity) = Nothing
        Dim dt_usuario_usuario_grupo As List(Of UsuarioUsuarioGrupoEntity) = Nothing
        Dim errorMesagge As String = String.Empty
        Dim usuario_usuario_grupo As UsuarioUsuarioGrupoEntity = Nothing

        dt_permisos = Nothing

        bAceptado = False
        errorMesagge = String.Empty


        ' These assignments happen before the Try. The entity keeps the edited values even if the
        ' database writes below fail and roll back.
        _usuario.InicialesUsuario = Me.txtIniciales.Text.Trim
        _usuario.NombreUsuario = Me.txtNombreCompleto.Text.Trim
        _usuario.EmailUsuario = Me.txtEmail.Text.Trim
        ' ItemTag holds the IdiomaInfo added by InicializarIdiomas. Its KeyIdioma is what the
        ' entity stores as the language.
        _usuario.IdiomaUsuario = CType(Me.cboIdiomas.SelectedItem.ItemTag, IdiomaInfo).KeyIdioma

        ' Unlike Validar's comparison, the saved password has its surrounding spaces removed.
        _usuario.ContrasenaUsuario = Me.txtContrasena.Text.Trim

        ' Every write below receives this ReadCommitted transaction, so the user row and the
        ' config entries are committed or rolled back together.
        Dim tr_grabar_pantalla As New Transaction(IsolationLevel.ReadCommitted, "EditarMisPreferencias")
        Try


            ' The user row goes first, passing Nothing for the two other collections.
            SoporteUsuarios.EditarUsuario(_usuario, Nothing, Nothing, tr_grabar_pantalla)

            ' Language needs no config write, because IdiomaUsuario was already set on the entity
            ' saved just above. Only the flag is raised.
            If Me.CampoValidacionEsCambiar(cboIdiomas) Then
                _bActualIdiomaCambiar = True

            End If

            ' Each preference is written only when CampoValidacionEsCambiar reports its combo as
            ' changed, so untouched settings are not rewritten. Row height and font size store the
            ' ItemID as text, which is the enum value added in their initialisers.
            If Me.CampoValidacionEsCambiar(cboAlturaFilas) Then
                SoporteConfigUsuario.EditarConfigUsuario(enDBConfigUsuarioMaster.PresentacionVisual_AlturaDeLasFilas, _usuario.Idusuario, Convert.ToString(Me.cboAlturaFilas.SelectedItem.ItemID), tr_grabar_pantalla)

                _bActualPresentacionCambiar = True
            End If

            If Me.CampoValidacionEsCambiar(cboTamanoDeLaFuente) Then
                SoporteConfigUsuario.EditarConfigUsuario(enDBConfigUsuarioMaster.PresentacionVisual_TamanoDeLaFuente, _usuario.Idusuario, Convert.ToString(Me.cboTamanoDeLaFuente.SelectedItem.ItemID), tr_grabar_pantalla)

                _bActualPresentacionCambiar = True
            End If

            If Me.CampoValidacionEsCambiar(cboColorRemanenteNegativo) Then
                ' The colour combos store the ItemID, which is the integer colour value, so
                ' InicializarColorRemanenteNegativo can match it back with Convert.ToInt32.
                SoporteConfigUsuario.EditarConfigUsuario(enDBConfigUsuarioMaster.AspectoGrafico_ColorParaLosRemanentesNegativos, _usuario.Idusuario, Convert.ToString(Me.cboColorRemanenteNegativo.SelectedItem.ItemID), tr_grabar_pantalla)
                _bColorParaRemanentesNegativosCambiar = True
            End If

            If Me.CampoValidacionEsCambiar(cboColorDiasNoLaborables) Then
                SoporteConfigUsuario.EditarConfigUsuario(enDBConfigUsuarioMaster.AspectoGrafico_ColorParaLosDiasNoLaborables, _usuario.Idusuario, Convert.ToString(Me.cboColorDiasNoLaborables.SelectedItem.ItemID), tr_grabar_pantalla)
                _bColorParaLosDiasNoLaborablesCambiar = True
            End If

            If Me.CampoValidacionEsCambiar(cboSimboloDecimal) Then
                ' Both symbol settings store the character itself from ItemTag, not the ItemID 1
                ' to 6. This matches the string comparisons made when the combos are loaded.
                SoporteConfigUsuario.EditarConfigUsuario(enDBConfigUsuarioMaster.AspectoGrafico_SimboloDecimal, _usuario.Idusuario, CStr(cboSimboloDecimal.SelectedItem.ItemTag), tr_grabar_pantalla)
                _bPresentacionMonedaCambiar = True
            End If

            If Me.CampoValidacionEsCambiar(cboNroDecimales) Then
                ' The decimal count, mask code and show-currency choice are stored as ItemID text:
                ' a count 0 to 10, a code 0, 2 or 3, and "0" or "1".
                SoporteConfigUsuario.EditarConfigUsuario(enDBConfigUsuarioMaster.AspectoGrafico_NumeroDeDecimales, _usuario.Idusuario, Me.cboNroDecimales.SelectedItem.ItemID.ToString, tr_grabar_pantalla)
                _bPresentacionMonedaCambiar = True
            End If

            If Me.CampoValidacionEsCambiar(cboSimboloMillares) Then
                SoporteConfigUsuario.EditarConfigUsuario(enDBConfigUsuarioMaster.AspectoGrafico_SimboloSeparadorDeMillares, _usuario.Idusuario, CStr(cboSimboloMillares.SelectedItem.ItemTag), tr_grabar_pantalla)
                _bPresentacionMonedaCambiar = True
            End If

            If Me.CampoValidacionEsCambiar(cboMascara) Then
                SoporteConfigUsuario.EditarConfigUsuario(enDBConfigUsuarioMaster.AspectoGrafico_Mascara, _usuario.Idusuario, Me.cboMascara.SelectedItem.ItemID.ToString, tr_grabar_pantalla)
                _bPresentacionMonedaCambiar = True
            End If

            If Me.CampoValidacionEsCambiar(cboUsarSimboloMoneda) Then
                SoporteConfigUsuario.EditarConfigUsuario(enDBConfigUsuarioMaster.AspectoGrafico_PresentarMoneda, _usuario.Idusuario, Me.cboUsarSimboloMoneda.SelectedItem.ItemID.ToString, tr_grabar_pantalla)
                _bPresentacionMonedaCambiar = True
            End If

            ' The commit runs only after every write above succeeded. Only then does bAceptado
            ' become True.
            tr_grabar_pantalla.Commit()
            bAceptado = True
        Catch ex As Exception
            ' On any failure the transaction is rolled back. The innermost exception message,
            ' after two line breaks, is inserted into text 16007 and shown modally with the form's
            ' header. False is returned so Aceptar skips the change log.
            tr_grabar_pantalla.Rollback()
            errorMesagge = Environment.NewLine & Environment.NewLine & DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            AyudaPantalla.MostrarMensajeModal(Me, Me.Header, SoporteDeIdiomas.TomarTextoConArgs(16007, errorMesagge), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, "", "", "")
            bAceptado = False
        Finally
            ' The transaction is disposed on both the commit path and the rollback path.
            tr_grabar_pantalla.Dispose()
        End Try

        Return bAceptado

    End Function


#End Region

End Class
