' Builds a search form for proveedor records: it loads the selected company's user-defined
' proveedor fields, creates one text box per field next to the fixed txtNombre, txtCodigo, txtNIF,
' txtCuenta and txtNotas boxes, and lays them out in a grid whose column count grows with the
' number of fields. The constructor's call order matters, because the collection must be loaded
' before the boxes are created, and the boxes must exist before titles, prefilling and validation
' look them up by name. Incoming criteria are copied into the boxes. On accept, Buscar rebuilds
' the criteria dictionary from the non-empty boxes, and callers read it through CriterioBusqueda.
' The search and clear buttons stay enabled only while at least one box holds text.
Option Explicit On
Option Strict On

Imports CysaTo
Imports CysaTo.CollectionClasses
Imports CysaTo.EntityClasses
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports MitaVo
Imports MitaVo.SoporteDeIdiomas


Public Class frmProveedorBuscar
    Inherits frmBase

#Region " Declaraciones "

    ''' <summary>
    ''' Criteria passed in by the caller, or Nothing; Buscar replaces it with a fresh dictionary, so
    ''' after an accepted search it holds only the boxes that had text, keyed as InicializarVarias
    ''' expects.
    ''' </summary>
    Private _dicCriterioBusqueda As Dictionary(Of String, Object) = Nothing
    ''' <summary>
    ''' Name prefix for the generated user-field boxes; the field's sequence is appended, and every
    ''' later lookup through Me.Controls rebuilds the same name to find the box again.
    ''' </summary>
    Public Const CDU_CamposDeUsusarioFieldKey As String = "txtUsuarioCampos"
    ''' <summary>
    ''' Loaded once in InicializarPantalla; every loop that creates, titles, validates, fills,
    ''' checks or clears the generated boxes walks this same collection.
    ''' </summary>
    Private _colProveedorCamposDeUsuarios As UsuarioCamposProveedorMasterCollection = Nothing

#End Region

#Region " Inicialización "

    ''' <summary>
    ''' Receives the criteria of an earlier search, or Nothing to open the form empty.
    ''' </summary>
    Public Sub New(ByVal dicCriterioBusqueda As Dictionary(Of String, Object))
        MyBase.New()
        '
        ' Llamada requerida por el Diseñador de Windows Forms.
        '
        InitializeComponent()
        ' 
        ModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla.Buscar
        ' Stored before the initializers run, because InicializarControles reads it to fill the
        ' boxes.
        _dicCriterioBusqueda = dicCriterioBusqueda
        '
        ' Se inicializa la pantalla
        InicializarPantalla()
        'Se inicializan los controles de la pantalla
        InicializarControlesPresentacionVisual()
        ' Depends on the collection loaded by InicializarPantalla, and creates the named
        ' user-field boxes that the titles, prefilling and validation calls below look up.
        InicializarControlesPosicion()
        InicializarEventosDePantalla()
        InicializarControles()
        InicializarCamposTitulos()
        'Se inicializa el proveedor de errores para la validacion
        InicializarValidacion()
        ' Runs after the boxes are filled, so the buttons start enabled when the incoming criteria
        ' were not empty.
        ManejarHabilitacionBotones()
        'Marco que ya se inicializó la pantalla
        EsInitializado = True
    End Sub


    Private Sub InicializarPantalla()
        PermiteCambiarTamano = False
        PermiteCerrar = True
        IgnorarIsDirty = True
        PantallaBackgroundPaint = New DorraVik.BackgroundSkinPantellaStandard
        Me.Header = SoporteDeIdiomas.TomarTexto(62200)
        Me.HeaderImage = My.Resources.ProveedorBuscar_48x48
        ' Loaded here, ahead of layout, because InicializarControlesPosicion sizes the grid from
        ' its Count.
        _colProveedorCamposDeUsuarios = GTAccesoCapaDatosSoporte.SoporteCamposDeUsuarios.ObtenerCamposDeUsuariosProveedor(AlroVio.SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, False)
    End Sub


    Private Sub InicializarControlesPresentacionVisual()
        Dim fuente As Font = Nothing
        Dim tamañoFuente, campoTamaño As Int32
        Dim texBoxTamaño As Int32 = -1
        tamañoFuente = -1
        campoTamaño = -1
        '
        fuente = DorraVik.SchemaFuente.FuenteCamposContenido
        tamañoFuente = DorraVik.SchemaFuente.CampoTamano
        texBoxTamaño = DorraVik.SchemaFuente.CamposContenidoTextoTamano
        campoTamaño = DorraVik.SchemaFuente.CampoTamanoItem
        '
        'Seteo l Fuente cada uno de los TextBox
        txtNombre.Font = fuente
        txtCodigo.Font = fuente
        txtNIF.Font = fuente
        txtCuenta.Font = fuente
        txtNotas.Font = fuente
        '
        'Seteo el tamaño de cada uno de los TextBox
        txtNombre.Height = tamañoFuente
        txtCodigo.Height = tamañoFuente
        txtNIF.Height = tamañoFuente
        txtCuenta.Height = tamañoFuente

        ' Gives txtNotas three lines of text at larger sizes and four otherwise, plus 8: a size of
        ' 10 gives 48, a size of 14 gives 50.
        If texBoxTamaño > 12 Then
            txtNotas.Height = 8 + (texBoxTamaño * 3)
        Else
            txtNotas.Height = 8 + (texBoxTamaño * 4)
        End If

    End Sub


    ''' <summary>
    ''' Places the boxes on a grid of tablas columns, each anchoMaximo wide with incrX between
    ''' columns and incrY between rows. Row 0 holds txtNombre across the full width, row 1 holds
    ''' txtCodigo and txtNIF, the user fields follow, and txtNotas sits below the last row. The form
    ''' is then sized to fit.
    ''' </summary>
    Private Sub InicializarControlesPosicion()
        Dim inicioY, inicioX, incrY, incrX, tamañoBoton, campoTamaño As Int32
        Dim tablas As Int32 = -1
        Dim coluCampo As Int32 = -1
        Dim filaCampo As Int32 = -1
        Dim anchoMaximo As Int32 = 175
        Dim tablaEnabled As Boolean = False
        Dim camposCount As Int32
        camposCount = -1

        Dim cDU As UsuarioCamposProveedorMasterEntity = Nothing
        Dim txtCampoDUProveedor As MimeNix.GTTextBox = Nothing
        Dim fuenteContenido As Font = Nothing

        'Son los valores con que se iniciaron en los metodos de inicilaizar
        inicioY = PantallaBackgroundPaint.CabeceraLineaTope + DorraVik.SchemaFuente.PantallaBorde + DorraVik.SchemaFuente.CamposTitulosFuenteTamano
        inicioX = DorraVik.SchemaFuente.PantallaBorde
        incrX = DorraVik.SchemaFuente.PantallaControlesIncrHorz
        incrY = DorraVik.SchemaFuente.CampoIncrementoVerticalConCabecera
        tamañoBoton = DorraVik.SchemaFuente.BotoneHeight
        campoTamaño = DorraVik.SchemaFuente.CampoTamano
        fuenteContenido = DorraVik.SchemaFuente.FuenteCamposContenido

        tablaEnabled = True

        ' The column count is the floor of the square root of the cell count (user fields plus
        ' three single-width fixed boxes): 6 fields give floor(sqrt(9)) = 3 columns, and 13 fields
        ' give 4.
        tablas = CInt(Math.Floor(Math.Sqrt(_colProveedorCamposDeUsuarios.Count + 3)))
        ' With few user fields the root is 1, so two columns is the minimum. The block below sets
        ' coluCampo, the row index of txtNotas. With 0 fields, 3 Mod 2 = 1, so it is floor(1.5) +
        ' 2 = 3. With 6 fields and 3 columns, 9 Mod 3 = 0, so it is 9 / 3 + 1 = 4.
        If tablas < 2 Then tablas = 2

        'Valido si el resto a los 3 controles fijos+campos de usuario es igual a 0..
        If (_colProveedorCamposDeUsuarios.Count + 3) Mod tablas > 0 Then
            '.. si no , calculo los elementos como se manejan siempre
            coluCampo = CInt(Math.Floor((_colProveedorCamposDeUsuarios.Count + 3) / tablas)) + 2
        Else
            '.. si el resto es igual a cero , agrego uno mas a la cantidad máxima de controles que se pueden poner en una columna
            coluCampo = CInt((_colProveedorCamposDeUsuarios.Count + 3) / tablas) + 1
        End If

        ' Each field takes cell index sequence + 2, giving row floor(index / tablas) + 1 and
        ' column index Mod tablas. With 3 columns, sequence 1 lands at row 2, column 0, and
        ' sequence 6 at row 3, column 2, so txtNotas at row 4 sits just below.
        For Each cDU In _colProveedorCamposDeUsuarios
            filaCampo = CInt(Math.Floor((cDU.SecuenciaUsuarioCamposProveedorMaster + 2) / tablas) + 1)
            camposCount = (cDU.SecuenciaUsuarioCamposProveedorMaster + 2) Mod tablas
            '
            txtCampoDUProveedor = New MimeNix.GTTextBox()
            ' The lookups elsewhere rebuild this name from the sequence, so two fields sharing a
            ' sequence could not be told apart.
            txtCampoDUProveedor.Name = CDU_CamposDeUsusarioFieldKey + CStr(cDU.SecuenciaUsuarioCamposProveedorMaster)
            txtCampoDUProveedor.TabStop = True
            txtCampoDUProveedor.TabIndex = cDU.SecuenciaUsuarioCamposProveedorMaster + 4
            txtCampoDUProveedor.Width = anchoMaximo
            txtCampoDUProveedor.Height = campoTamaño
            txtCampoDUProveedor.Font = fuenteContenido
            txtCampoDUProveedor.Top = CInt(inicioY + incrY * filaCampo)
            ' Column c starts at inicioX * 2 plus c times (incrX + anchoMaximo); column 2 is two
            ' box widths and two gaps to the right.
            txtCampoDUProveedor.Left = inicioX * 2 + (incrX * camposCount + anchoMaximo * camposCount)
            txtCampoDUProveedor.Enabled = tablaEnabled
            txtCampoDUProveedor.Visible = True
            Controls.Add(txtCampoDUProveedor)
        Next

        'Seteo cada uno de los controles en su posición definitiva y establezco si: Esta disponible / Editable / Visible
        txtNombre.Top = inicioY
        txtNombre.Left = inicioX * 2
        ' Spans the whole grid: tablas box widths plus the tablas - 1 gaps between them.
        txtNombre.Width = anchoMaximo * tablas + incrX * (tablas - 1)
        txtNombre.Enabled = tablaEnabled

        txtCodigo.Top = inicioY + incrY
        txtCodigo.Left = inicioX * 2
        txtCodigo.Width = anchoMaximo
        txtCodigo.Enabled = tablaEnabled

        txtNIF.Top = inicioY + incrY
        txtNIF.Left = inicioX * 3 + txtCodigo.Width
        txtNIF.Width = anchoMaximo
        txtNIF.Enabled = tablaEnabled

        'Switcho en que posición de columna y fila debe ir este campo
        Select Case tablas
            ' With two columns, row 1 is full, so txtCuenta moves to row 2, column 0, and
            ' user-field sequence 1 fills row 2, column 1. With three or four columns it takes row
            ' 1 after txtNIF. No other column count matches a case here, so this method then sets
            ' no Top or Left for it.
            Case 2
                txtCuenta.Top = inicioY + incrY * 2
                txtCuenta.Left = inicioX * 2
            Case 3, 4
                txtCuenta.Top = inicioY + incrY
                txtCuenta.Left = txtNIF.Left + txtNIF.Width + incrX
        End Select
        txtCuenta.Width = anchoMaximo
        txtCuenta.Enabled = tablaEnabled

        ' Placed coluCampo rows down, one row past the last row used by the user fields.
        txtNotas.Top = CInt(inicioY + incrY * coluCampo)
        txtNotas.Left = inicioX * 2
        txtNotas.Width = anchoMaximo * tablas + incrX * (tablas - 1)
        txtNotas.Enabled = tablaEnabled

        'Se setea el largo y ancho de la pantalla
        Me.Width = CInt(inicioX * 4 + (anchoMaximo * tablas) + (incrX * (tablas - 1)))
        ' The height leaves room under txtNotas for the button row and three inicioX margins.
        Me.Height = CInt(txtNotas.Top + txtNotas.Height + tamañoBoton + inicioX * 3)
    End Sub


    ''' <summary>
    ''' The fixed boxes take titles from the same language text ids that InicializarValidacion
    ''' passes, and user-field boxes are titled with the field's own name.
    ''' </summary>
    Private Sub InicializarCamposTitulos()
        Dim txtCampoDUProveedor As MimeNix.GTTextBox = Nothing
        Dim cDU As UsuarioCamposProveedorMasterEntity = Nothing
        'Muestro los textos que irán como label en el header del componente
        PantallaBackgroundPaint.LlevarTextoTitulo(txtNombre, SoporteDeIdiomas.TomarTexto(12015), False)
        PantallaBackgroundPaint.LlevarTextoTitulo(txtCodigo, SoporteDeIdiomas.TomarTexto(12008), False)
        PantallaBackgroundPaint.LlevarTextoTitulo(txtNIF, SoporteDeIdiomas.TomarTexto(10016), False)
        PantallaBackgroundPaint.LlevarTextoTitulo(txtCuenta, SoporteDeIdiomas.TomarTexto(12028), False)
        PantallaBackgroundPaint.LlevarTextoTitulo(txtNotas, SoporteDeIdiomas.TomarTexto(12014), False)

        For Each cDU In _colProveedorCamposDeUsuarios
            txtCampoDUProveedor = CType(Me.Controls(CDU_CamposDeUsusarioFieldKey + _
            CStr(cDU.SecuenciaUsuarioCamposProveedorMaster)), MimeNix.GTTextBox)
            PantallaBackgroundPaint.LlevarTextoTitulo(txtCampoDUProveedor, cDU.NombreUsuarioCamposProveedorMaster, False)
        Next

    End Sub

    ''' <summary>
    ''' Registers one validator per box with errProveedor. The constructor sets the Buscar mode
    ''' before this runs, so the Eliminar check passes here. User-field validators pass -1 in place
    ''' of a text id, together with the field name, and txtNotas uses the multiline validator.
    ''' </summary>
    Private Sub InicializarValidacion()
        Dim txtCampoDUProveedor As MimeNix.GTTextBox = Nothing
        Dim cDU As UsuarioCamposProveedorMasterEntity = Nothing

        If ModoPantalla <> DorraVik.IBackgroundSkinBase.enModoPantalla.Eliminar Then
            CampoValidacionAgregar(New QuameDor.CampoValidacionTextBox(Me, errProveedor, _
            QuameDor.CampoValidacionBase.enValidacionTipo.alfanumerica, txtNombre, 12015, False, 49), True)

            CampoValidacionAgregar(New QuameDor.CampoValidacionTextBox(Me, errProveedor, _
            QuameDor.CampoValidacionBase.enValidacionTipo.alfanumerica, txtCodigo, 12008, False, 29), True)

            CampoValidacionAgregar(New QuameDor.CampoValidacionTextBox(Me, errProveedor, _
            QuameDor.CampoValidacionBase.enValidacionTipo.alfanumerica, txtNIF, 10016, False, 29), True)

            CampoValidacionAgregar(New QuameDor.CampoValidacionTextBox(Me, errProveedor, _
            QuameDor.CampoValidacionBase.enValidacionTipo.alfanumerica, txtCuenta, 12028, False, 29), True)

            For Each cDU In _colProveedorCamposDeUsuarios
                txtCampoDUProveedor = CType(Me.Controls(CDU_CamposDeUsusarioFieldKey + CStr(cDU.SecuenciaUsuarioCamposProveedorMaster)), MimeNix.GTTextBox)
                CampoValidacionAgregar(New QuameDor.CampoValidacionTextBox(Me, _
                errProveedor, QuameDor.CampoValidacionBase.enValidacionTipo.alfanumerica, _
                txtCampoDUProveedor, -1, cDU.NombreUsuarioCamposProveedorMaster, False, 249), True)
            Next

            CampoValidacionAgregar(New QuameDor.CampoValidacionTextBoxMultiline(Me, errProveedor, QuameDor.CampoValidacionBase.enValidacionTipo.alfanumerica, txtNotas, 12014, False, 249), True)
        End If

    End Sub
    '
    Private Sub InicializarEventosDePantalla()
    End Sub

    Private Sub InicializarControles()
        InicializarVarias()
    End Sub

    ''' <summary>
    ''' Fills each box from the criteria and clears it when its key is absent; with no dictionary,
    ''' every box is cleared. Fixed-box keys are CStr of the enum member, which gives its numeric
    ''' value as text. User-field keys use ToString, which gives the member name, then S and the
    ''' sequence, so sequence 3 looks for CamposDeUsuarioS3. Buscar builds the same keys, so a
    ''' dictionary read from CriterioBusqueda can be passed back to the constructor to reopen the
    ''' form with the same entries.
    ''' </summary>
    Private Sub InicializarVarias()
        Dim strCampo As String = String.Empty
        Dim txtCampoDUProveedor As MimeNix.GTTextBox = Nothing
        Dim cDU As UsuarioCamposProveedorMasterEntity = Nothing
        If Not (_dicCriterioBusqueda Is Nothing) Then
            If _dicCriterioBusqueda.ContainsKey(CStr(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaProveedor.Nombre)) Then txtNombre.Text = CStr(_dicCriterioBusqueda(CStr(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaProveedor.Nombre))) Else txtNombre.Text = String.Empty
            If _dicCriterioBusqueda.ContainsKey(CStr(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaProveedor.Codigo)) Then txtCodigo.Text = CStr(_dicCriterioBusqueda(CStr(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaProveedor.Codigo))) Else txtCodigo.Text = String.Empty
            If _dicCriterioBusqueda.ContainsKey(CStr(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaProveedor.Numero_De_Identificacion_Fiscal)) Then txtNIF.Text = CStr(_dicCriterioBusqueda(CStr(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaProveedor.Numero_De_Identificacion_Fiscal))) Else txtNIF.Text = String.Empty
            If _dicCriterioBusqueda.ContainsKey(CStr(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaProveedor.Cuenta_Bancaria)) Then txtCuenta.Text = CStr(_dicCriterioBusqueda(CStr(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaProveedor.Cuenta_Bancaria))) Else txtCuenta.Text = String.Empty
            If _dicCriterioBusqueda.ContainsKey(CStr(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaProveedor.Notas)) Then txtNotas.Text = CStr(_dicCriterioBusqueda(CStr(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaProveedor.Notas))) Else txtNotas.Text = String.Empty
            '
            For Each cDU In _colProveedorCamposDeUsuarios
                txtCampoDUProveedor = CType(Me.Controls(CDU_CamposDeUsusarioFieldKey + CStr(cDU.SecuenciaUsuarioCamposProveedorMaster)), MimeNix.GTTextBox)
                ' Armo el Key posible del parámetro en el diccionario
                strCampo = GTAccesoCapaDatosSoporte.enDBCriterioBusquedaProveedor.CamposDeUsuario.ToString + "S" + CStr(cDU.SecuenciaUsuarioCamposProveedorMaster)
                If _dicCriterioBusqueda.ContainsKey(strCampo) Then txtCampoDUProveedor.Text = CStr(_dicCriterioBusqueda(CStr(strCampo))) Else txtCampoDUProveedor.Text = String.Empty
            Next
        Else
            txtNombre.Text = String.Empty
            txtCodigo.Text = String.Empty
            txtNIF.Text = String.Empty
            txtCuenta.Text = String.Empty
            txtNotas.Text = String.Empty
            For Each cDU In _colProveedorCamposDeUsuarios
                txtCampoDUProveedor = CType(Me.Controls(CDU_CamposDeUsusarioFieldKey + CStr(cDU.SecuenciaUsuarioCamposProveedorMaster)), MimeNix.GTTextBox)
                txtCampoDUProveedor.Text = String.Empty
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns Nothing or the constructor argument until a search is accepted, and after that the
    ''' dictionary built by Buscar.
    ''' </summary>
    Public ReadOnly Property CriterioBusqueda() As Dictionary(Of String, Object)
        Get
            Return _dicCriterioBusqueda
        End Get
    End Property


    ''' <summary>
    ''' Re-evaluates the buttons whenever the base form reports a change.
    ''' </summary>
    Protected Overrides Sub OnDirty()
        ManejarHabilitacionBotones()
    End Sub

    ''' <summary>
    ''' Search and clear are enabled only while some box, fixed or generated, holds text.
    ''' </summary>
    Private Sub ManejarHabilitacionBotones()
        Dim pantallaLimpia As Boolean = True
        pantallaLimpia = EsPantallaLimpia()
        btnBuscar.Enabled = Not pantallaLimpia
        btnLimpiar.Enabled = Not pantallaLimpia
    End Sub

    ''' <summary>
    ''' ANDs an emptiness test over every box, and any character, even a space, counts as content.
    ''' The user-field loop stops at the first box with text, since the result can no longer become
    ''' True.
    ''' </summary>
    Private Function EsPantallaLimpia() As Boolean
        Dim pantallaLimpia As Boolean = True
        Dim txtCampoDUProveedor As MimeNix.GTTextBox = Nothing
        Dim cDU As UsuarioCamposProveedorMasterEntity = Nothing
        pantallaLimpia = pantallaLimpia And (txtNombre.Text.Length = 0)
        pantallaLimpia = pantallaLimpia And (txtCodigo.Text.Length = 0)
        pantallaLimpia = pantallaLimpia And (txtNIF.Text.Length = 0)
        pantallaLimpia = pantallaLimpia And (txtCuenta.Text.Length = 0)
        pantallaLimpia = pantallaLimpia And (txtNotas.Text.Length = 0)
        ' 
        For Each cDU In _colProveedorCamposDeUsuarios
            txtCampoDUProveedor = CType(Me.Controls(CDU_CamposDeUsusarioFieldKey + CStr(cDU.SecuenciaUsuarioCamposProveedorMaster)), MimeNix.GTTextBox)
            pantallaLimpia = pantallaLimpia And (txtCampoDUProveedor.Text.Length = 0)
            If Not pantallaLimpia Then Exit For
        Next
        '
        EsPantallaLimpia = pantallaLimpia
    End Function

    ''' <summary>
    ''' Empties the same set of boxes that EsPantallaLimpia checks, including every generated
    ''' user-field box.
    ''' </summary>
    Protected Overrides Sub Limpiar()
        Dim idioma As RalvoNia.SimpleItemCheckList = Nothing
        Dim txtCampoDUProveedor As MimeNix.GTTextBox = Nothing
        Dim cDU As UsuarioCamposProveedorMasterEntity = Nothing
        txtNombre.Text = String.Empty
        txtCodigo.Text = String.Empty
        txtNIF.Text = String.Empty
        txtCuenta.Text = String.Empty
        txtNotas.Text = String.Empty
        '
        For Each cDU In _colProveedorCamposDeUsuarios
            txtCampoDUProveedor = CType(Me.Controls(CDU_CamposDeUsusarioFieldKey + CStr(cDU.SecuenciaUsuarioCamposProveedorMaster)), MimeNix.GTTextBox)
            txtCampoDUProveedor.Text = String.Empty
        Next
    End Sub

    '
    Protected Overrides Function Validar() As Boolean
        ' The result comes entirely from the first-level validation of the fields registered in
        ' InicializarValidacion.
        Validar = True
        '
        Validar = CampoValidacionValidarPrimerNivel()
    End Function
    '
    Protected Overrides Function Aceptar() As Boolean
        ' Accepting the form runs the search and returns Buscar's result.
        Aceptar = True
        '
        Aceptar = Buscar()
    End Function
    '
    Private Function Buscar() As Boolean
        ' Returns True whenever it completes; its work is rebuilding the criteria dictionary that
        ' CriterioBusqueda exposes.
        Buscar = True
        Dim txtCampoDUProveedor As MimeNix.GTTextBox = Nothing
        Dim cDU As UsuarioCamposProveedorMasterEntity = Nothing
        ' 
        _dicCriterioBusqueda = New Dictionary(Of String, Object)
        ' Only boxes with text are added, using the numeric-text keys that InicializarVarias reads
        ' back.
        If txtNombre.Text.Length > 0 Then _dicCriterioBusqueda.Add(CStr(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaProveedor.Nombre), txtNombre.Text)
        If txtCodigo.Text.Length > 0 Then _dicCriterioBusqueda.Add(CStr(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaProveedor.Codigo), txtCodigo.Text)
        If txtNIF.Text.Length > 0 Then _dicCriterioBusqueda.Add(CStr(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaProveedor.Numero_De_Identificacion_Fiscal), txtNIF.Text)
        If txtCuenta.Text.Length > 0 Then _dicCriterioBusqueda.Add(CStr(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaProveedor.Cuenta_Bancaria), txtCuenta.Text)
        If txtNotas.Text.Length > 0 Then _dicCriterioBusqueda.Add(CStr(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaProveedor.Notas), txtNotas.Text)
        'Campos de usuarios dinamicos
        For Each cDU In _colProveedorCamposDeUsuarios
            ' The user-field key is the member name, S and the sequence. Two fields with the same
            ' sequence would produce the same key, and Dictionary.Add throws on a duplicate key.
            txtCampoDUProveedor = CType(Me.Controls(CDU_CamposDeUsusarioFieldKey + CStr(cDU.SecuenciaUsuarioCamposProveedorMaster)), MimeNix.GTTextBox)
            ' Agrego al criterio solo si tiene algo escrito
            If txtCampoDUProveedor.Text.Length > 0 Then _dicCriterioBusqueda.Add(CStr(GTAccesoCapaDatosSoporte.enDBCriterioBusquedaProveedor.CamposDeUsuario.ToString + "S" + CStr(cDU.SecuenciaUsuarioCamposProveedorMaster)), txtCampoDUProveedor.Text)
        Next
    End Function
    '
#End Region

End Class
