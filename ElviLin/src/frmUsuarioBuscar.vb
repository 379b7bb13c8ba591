' A search dialog that edits a dictionary of user search criteria: initials, full name, email,
' notes, and check-list combos for languages, user groups and companies. The constructor keeps the
' caller's dictionary in _dicCriterioBusqueda and runs the setup steps in a fixed order, and the
' fill routines read that field to pre-fill or pre-check each control. When the user accepts,
' Aceptar calls Buscar, which builds a brand-new dictionary from the controls, and
' CriterioBusqueda returns it. In both directions an absent list key or a list holding -1 ("-1"
' for languages) means every item is checked. The Search and Clear buttons are enabled only while
' the screen differs from that default state.
Imports DorraVik
Imports GTAccesoCapaDatosSoporte
Imports RalvoNia

Public Class frmUsuarioBuscar
    Inherits frmBase

    ''' <summary>
    ''' The criteria shared by initialisation and Buscar; Nothing means no prior criteria, which
    ''' leaves every text empty and every list item checked. Buscar replaces the reference with a
    ''' new dictionary instead of editing it, so the dictionary passed to the constructor is never
    ''' modified by this class.
    ''' </summary>
    Private _dicCriterioBusqueda As Dictionary(Of enDBCriterioBusquedaUsuario, Object) = Nothing

#Region "Inicializacion"

    ''' <summary>
    ''' Search mode is set before the setup calls, and the criteria field is assigned before them,
    ''' because the later steps read both. EsInitializado is set only after every step and the first
    ''' button-state pass have finished.
    ''' </summary>
    Public Sub New(ByVal dicCriterioBusqueda As Dictionary(Of enDBCriterioBusquedaUsuario, Object))

        ' Llamada necesaria para el diseñador.
        Me.InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Busqueda

        'Asignacion de la variable local como global
        '-------------------------------------------
        _dicCriterioBusqueda = dicCriterioBusqueda

        'Inicializaciones de la pantalla
        '-------------------------------
        InicializarPantalla()
        ' Fonts and heights must be applied before positioning, because
        ' InicializarControlesPosicion computes the form height from txtNotas.Height, which is set
        ' in this step.
        InicializarControlesPresentacionVisual()
        InicializarControlesPosicion()
        InicializarEventosDePantalla()
        ' Fills the combos and text boxes from _dicCriterioBusqueda, so it has to run after the
        ' field is assigned above.
        InicializarControles()
        InicializarCamposTitulos()
        ' Runs after ModoPantalla was set to Busqueda, so the guard against Consulta mode passes
        ' and the validation rules are registered.
        InicializarValidacion()

        'Manejar la habilitacion de la barra de botones
        '----------------------------------------------
        ManejarHabilitacionBotones()

        'Indicar que la inicializacion finalizó
        '--------------------------------------
        EsInitializado = True

    End Sub

    ''' <summary>
    ''' Fixes the window size, lets the window be closed, and sets the standard background skin
    ''' along with a localized header text and icon.
    ''' </summary>
    Private Sub InicializarPantalla()
        '----------------------------------------------------------------------------------
        'Funcion              : Realiza la incializacion de la pantalla
        'Fecha                : 10/12/2006
        'LLamada desde        : New
        '----------------------------------------------------------------------------------

        Me.PermiteCambiarTamano = False
        Me.PermiteCerrar = True
        Me.IgnorarIsDirty = True


        'Inicializar el background
        '-------------------------
        Me.PantallaBackgroundPaint = New BackgroundSkinPantellaStandard()


        'Titulo de la pantalla
        '---------------------
        Me.Header = MitaVo.SoporteDeIdiomas.TomarTexto(74201)
        Me.HeaderImage = My.Resources.UsuarioBuscar_48x48
    End Sub

    ''' <summary>
    ''' Copies font and size settings from SchemaFuente onto every input control, so all fields
    ''' share one font and one row height. Combo boxes take HeightFixed and ItemHeight instead of
    ''' Height.
    ''' </summary>
    Private Sub InicializarControlesPresentacionVisual()
        '-------------------------------------------------------------------------
        'Objetivo: Inicializa los controles con propiedades visuales reemplazables
        'Fecha: 13.12.2006

        'Llamada: New
        '-------------------------------------------------------------------------

        'Datos minimos necesarios para empezar
        '-------------------------------------
        Dim objFuenteLeer As Font = Nothing
        ' The -1 starting values are always overwritten by the SchemaFuente reads below.
        Dim intSchemaFuenteTamanoCampo As Integer = -1
        Dim intSchemaFuenteTamanoFont As Integer = -1
        Dim intSchemaFuenteTamanoItemHeight As Integer = -1

        '1. Tomar los valores de las propiedades
        '---------------------------------------
        objFuenteLeer = SchemaFuente.FuenteCamposContenido
        intSchemaFuenteTamanoCampo = SchemaFuente.CampoTamano
        intSchemaFuenteTamanoFont = SchemaFuente.CamposContenidoTextoTamano
        intSchemaFuenteTamanoItemHeight = SchemaFuente.CampoTamanoItem

        '2. Asignar los valores a los controles
        '---------------------------------------

        'a. Font
        '-------
        Me.txtIniciales.Font = objFuenteLeer
        Me.txtNombreCompleto.Font = objFuenteLeer
        Me.cboIdiomas.Font = objFuenteLeer
        Me.txtEmail.Font = objFuenteLeer
        Me.cbcGrupoUsuario.Font = objFuenteLeer
        Me.cbcEmpresas.Font = objFuenteLeer
        Me.txtNotas.Font = objFuenteLeer

        '
        'b. Height
        '---------
        Me.txtIniciales.Height = intSchemaFuenteTamanoCampo
        Me.txtNombreCompleto.Height = intSchemaFuenteTamanoCampo
        Me.cboIdiomas.HeightFixed = intSchemaFuenteTamanoCampo
        Me.txtEmail.Height = intSchemaFuenteTamanoCampo
        Me.cbcGrupoUsuario.HeightFixed = intSchemaFuenteTamanoCampo
        Me.cbcEmpresas.HeightFixed = intSchemaFuenteTamanoCampo
        Me.txtNotas.Height = intSchemaFuenteTamanoCampo

        ' Notes get a multi-line height derived from the text size, which replaces the
        ' single-field height set just above: size 10 gives 8 + 10*4 = 48, size 14 gives 8 + 14*3
        ' = 50. Larger fonts therefore get room for three lines instead of four.
        If intSchemaFuenteTamanoFont > 12 Then
            Me.txtNotas.Height = 8 + (intSchemaFuenteTamanoFont * 3)
        Else
            Me.txtNotas.Height = 8 + (intSchemaFuenteTamanoFont * 4)
        End If

        'c. ItemHeight
        '-------------
        Me.cboIdiomas.ItemHeight = intSchemaFuenteTamanoItemHeight
        Me.cbcGrupoUsuario.ItemHeight = intSchemaFuenteTamanoItemHeight
        Me.cbcEmpresas.ItemHeight = intSchemaFuenteTamanoItemHeight


    End Sub

    ''' <summary>
    ''' Lays out five rows of fields that all end at the same right edge, then sizes the form around
    ''' them. Rows are spaced by CampoIncrementoVerticalConCabecera and columns by a base width of
    ''' 175 plus the horizontal gap.
    ''' </summary>
    Private Sub InicializarControlesPosicion()
        '-------------------------------------------------------------------------
        'Objetivo: Inicializa los controles con propiedades posicionales relativas
        'Fecha: 13.12.2006

        'Llamada: New
        '---------------------------
        Dim intLeft As Integer = -1
        Dim intTop As Integer = -1
        Dim intPantallaControlesIncrHorz As Integer = -1
        Dim intCampoIncrVertical As Integer = -1
        Dim intBotonera As Integer = -1
        Dim blnEnabled As Boolean = False

        Dim intCampoTamanoAncho As Integer = -1

        '-------------------------------------------------------------------------
        intCampoTamanoAncho = 175



        'Levantar los valores de tamaños de la fuente y posiciones
        '---------------------------------------------------------
        intTop = PantallaBackgroundPaint.CabeceraLineaTope() + SchemaFuente.PantallaBorde + SchemaFuente.CamposTitulosFuenteTamano

        ' The first row starts below the header line plus the border plus the title font size,
        ' which leaves vertical space above the row. Every later row adds multiples of
        ' intCampoIncrVertical to intTop.
        intLeft = SchemaFuente.PantallaBorde
        intPantallaControlesIncrHorz = SchemaFuente.PantallaControlesIncrHorz

        intCampoIncrVertical = SchemaFuente.CampoIncrementoVerticalConCabecera

        intBotonera = SchemaFuente.BotoneHeight

        blnEnabled = True

        '1. Posicion de los campos: relativo a la posicion del panel
        '-----------------------------------------------------------

        'Todos los campos a la izquierda del panel
        '-----------------------------------------
        'txtIniciales
        Me.txtIniciales.Top = intTop
        ' Every row starts at twice the border, and the form width adds four borders, so the right
        ' margin matches the left one.
        Me.txtIniciales.Left = intLeft * 2
        Me.txtIniciales.Width = 60
        Me.txtIniciales.Enabled = blnEnabled
        ' The initials box is a fixed 60 pixels wide and takes at most 3 characters.
        Me.txtIniciales.MaxLength = 3


        Me.txtNombreCompleto.Top = intTop
        Me.txtNombreCompleto.Left = Me.txtIniciales.Left + Me.txtIniciales.Width + intPantallaControlesIncrHorz
        ' The name box takes the rest of the first row. Its right edge works out to 2B + 525 + 2H,
        ' with B the border and H the horizontal gap, which is the same right edge as the
        ' full-width rows below. With B = 8 and H = 10, the box starts at 86 with width 475 and
        ' ends at 561.
        Me.txtNombreCompleto.Width = intCampoTamanoAncho * 3 + intPantallaControlesIncrHorz * 1 - Me.txtIniciales.Width
        Me.txtNombreCompleto.Enabled = blnEnabled

        'cboIdiomas
        Me.cboIdiomas.Top = intTop + intCampoIncrVertical
        Me.cboIdiomas.Left = intLeft * 2
        Me.cboIdiomas.Width = intCampoTamanoAncho
        Me.cboIdiomas.Enabled = blnEnabled

        'txtEmail
        Me.txtEmail.Top = intTop + intCampoIncrVertical
        Me.txtEmail.Left = Me.cboIdiomas.Left + Me.cboIdiomas.Width + intPantallaControlesIncrHorz
        ' Email fills the second row after the 175-wide language combo: 2*175 + H plus 175 + H
        ' gives the same 525 + 2H span as the other rows.
        Me.txtEmail.Width = intCampoTamanoAncho * 2 + intPantallaControlesIncrHorz * 1
        Me.txtEmail.Enabled = blnEnabled

        'cbcGrupoUsuario
        Me.cbcGrupoUsuario.Top = intTop + intCampoIncrVertical * 2
        Me.cbcGrupoUsuario.Left = intLeft * 2
        ' Group, company and notes each span all three columns plus two gaps, which is 525 + 2H.
        Me.cbcGrupoUsuario.Width = (intCampoTamanoAncho * 3) + (intPantallaControlesIncrHorz * 2)
        Me.cbcGrupoUsuario.Enabled = blnEnabled

        'cbcEmpresas
        Me.cbcEmpresas.Top = intTop + intCampoIncrVertical * 3
        Me.cbcEmpresas.Left = intLeft * 2
        Me.cbcEmpresas.Width = (intCampoTamanoAncho * 3) + (intPantallaControlesIncrHorz * 2)
        Me.cbcEmpresas.Enabled = blnEnabled

        'txtNotas
        Me.txtNotas.Top = intTop + intCampoIncrVertical * 4
        Me.txtNotas.Left = intLeft * 2
        Me.txtNotas.Width = (intCampoTamanoAncho * 3) + (intPantallaControlesIncrHorz * 2)
        Me.txtNotas.Enabled = blnEnabled

        'Posiciones finales: Pantalla y Barra de botones
        '=============================================================
        Me.Width = intLeft * 4 + (intCampoTamanoAncho * 3) + (intPantallaControlesIncrHorz * 2)
        ' The form height runs from the bottom of the notes box plus the button bar height plus
        ' three borders. The width set above adds two borders on each side of the 525 + 2H
        ' content, so B = 8 and H = 10 give 577.
        Me.Height = Me.txtNotas.Top + Me.txtNotas.Height + intBotonera + (intLeft * 3)

    End Sub

    ''' <summary>
    ''' Attaches a localized title to each field through the background skin. The text ids are the
    ''' same ones passed to the matching validation rules. The third argument is True only for the
    ''' three check-list combos.
    ''' </summary>
    Private Sub InicializarCamposTitulos()
        '----------------------------------------------------------------------
        'Objetivo: Inicializa los titulos de los campos
        'Fecha: 13.12.2006

        'Llamada: New
        '-----------------------------
        With CType(Me.PantallaBackgroundPaint, IBackgroundSkinBase)
            .LlevarTextoTitulo(Me.txtIniciales, MitaVo.SoporteDeIdiomas.TomarTexto(12033), False)
            .LlevarTextoTitulo(Me.txtNombreCompleto, MitaVo.SoporteDeIdiomas.TomarTexto(12045), False)
            .LlevarTextoTitulo(Me.cboIdiomas, MitaVo.SoporteDeIdiomas.TomarTexto(12013), True)
            .LlevarTextoTitulo(Me.txtEmail, MitaVo.SoporteDeIdiomas.TomarTexto(12034), False)
            .LlevarTextoTitulo(Me.cbcGrupoUsuario, MitaVo.SoporteDeIdiomas.TomarTexto(74400), True)
            .LlevarTextoTitulo(Me.cbcEmpresas, MitaVo.SoporteDeIdiomas.TomarTexto(10018), True)
            .LlevarTextoTitulo(Me.txtNotas, MitaVo.SoporteDeIdiomas.TomarTexto(12014), False)
        End With

    End Sub

    ''' <summary>
    ''' Registers one rule per input control, each keyed by the field's title text id. Text boxes
    ''' get the Basico validation type, the combos get a check-list rule, and notes get the
    ''' multiline variant.
    ''' </summary>
    Private Sub InicializarValidacion()
        '---------------------------------------------------------------------------------
        'Objetivo: Crear las reglas a validar en este formulario
        'Fecha creacion: Enero 05 2006

        'Llamada: New
        '-----------------------

        'Solo si no esta en modo consulta
        '--------------------------------
        If Me.ModoPantalla <> IBackgroundSkinBase.enModoPantalla.Consulta Then

            Me.CampoValidacionAgregar(New QuameDor.CampoValidacionTextBox(Me, MyBase.errProveedor, QuameDor.CampoValidacionBase.enValidacionTipo.Basico, Me.txtIniciales, 12033, False, 5), True)
            Me.CampoValidacionAgregar(New QuameDor.CampoValidacionTextBox(Me, MyBase.errProveedor, QuameDor.CampoValidacionBase.enValidacionTipo.Basico, Me.txtNombreCompleto, 12045, False, 49), True)
            Me.CampoValidacionAgregar(New QuameDor.CampoValidacionComboBoxCheck(Me, MyBase.errProveedor, Me.cboIdiomas, 12013, True), True)

            Me.CampoValidacionAgregar(New QuameDor.CampoValidacionTextBox(Me, MyBase.errProveedor, QuameDor.CampoValidacionBase.enValidacionTipo.Basico, Me.txtEmail, 12034, False, 49), True)

            Me.CampoValidacionAgregar(New QuameDor.CampoValidacionComboBoxCheck(Me, MyBase.errProveedor, Me.cbcGrupoUsuario, 74400, True), True)

            Me.CampoValidacionAgregar(New QuameDor.CampoValidacionComboBoxCheck(Me, MyBase.errProveedor, Me.cbcEmpresas, 10018, True), True)

            Me.CampoValidacionAgregar(New QuameDor.CampoValidacionTextBoxMultiline(Me, MyBase.errProveedor, QuameDor.CampoValidacionBase.enValidacionTipo.Basico, Me.txtNotas, 12014, False, 249), True)

        End If

    End Sub


    Private Sub InicializarEventosDePantalla()

    End Sub

    ''' <summary>
    ''' Fills the three check-list combos and then the plain text fields. Each step reads
    ''' _dicCriterioBusqueda on its own.
    ''' </summary>
    Private Sub InicializarControles()
        '----------------------------------------------------------------------------------
        'Objetivo: Incializar los criterios de busqueda
        'Fecha: 15/12/2006

        'Llamada desde: New
        '----------------------------------------------------------------------------------
        InicializarIdiomas()
        InicializarGruposDeUsuarios()
        InicializarEmpresas()
        InicializarVarias()

    End Sub

    ''' <summary>
    ''' Rebuilds the language check list from the available languages and decides per language
    ''' whether it starts checked. Criteria lists for languages hold strings, unlike the integer
    ''' lists used for groups and companies.
    ''' </summary>
    Private Sub InicializarIdiomas()
        '-------------------------------------------------------------------------
        'Objetivo: Llenar el combo de idiomas con los items que deben estar seleccionados
        'Fecha: 11.09.2006

        'Llamada: InicializarControles
        '------------------------------------
        '
        Dim blnItemSeleccionado As Boolean = False
        Dim objIdioma As MitaVo.IdiomaInfo = Nothing
        '-------------------------------------------------------------------------

        'Valores iniciales que se cargan al abrir el formulario
        '------------------------------------------------------
        Me.cboIdiomas.NingunItemSeleccionadoText = "(" + MitaVo.SoporteDeIdiomas.TomarTexto(17002) + ")"
        Me.cboIdiomas.NroItemsMostrar = 6

        ' BeginUpdate and EndUpdate bracket the clear-and-refill so the list is rebuilt as one
        ' update.
        Me.cboIdiomas.BeginUpdate()

        'Vaciar el contenido de la lista
        '-------------------------------
        Me.cboIdiomas.Clear()

        'Se muestra la fila especial con el texto [desplegable]
        Me.cboIdiomas.ItemTodosMostrar = True
        Me.cboIdiomas.ItemTodosTexto = "[" + MitaVo.SoporteDeIdiomas.TomarTexto(17000) + "]"

        ' Each language is added with its LCID as id and the IdiomaInfo object as tag. Buscar
        ' later reads KeyIdioma back from that tag, not from the id.
        For Each objIdioma In MitaVo.SoporteDeIdiomas.TomarIdiomasDisponibles()

            'Verificar si aparece seleccionado
            '---------------------------------
            If _dicCriterioBusqueda IsNot Nothing Then

                'Buscar el idioma en la lista de criterios de seleccion pasada
                '----------------------------------------------------------------
                If _dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaUsuario.idioma) Then

                    ' A "-1" entry checks every language. Otherwise only languages whose KeyIdioma
                    ' is in the list are checked, so a list holding a single key leaves just that
                    ' language checked. The cast requires the stored value to be a List(Of
                    ' String).
                    If CType(_dicCriterioBusqueda.Item(enDBCriterioBusquedaUsuario.idioma), List(Of String)).Contains("-1") = True Then

                        blnItemSeleccionado = True

                    Else

                        blnItemSeleccionado = CType(_dicCriterioBusqueda.Item(enDBCriterioBusquedaUsuario.idioma), List(Of String)).Contains(objIdioma.KeyIdioma)

                    End If

                Else

                    ' No language key in the criteria means no restriction, so every language
                    ' starts checked.
                    blnItemSeleccionado = True

                End If

            Else

                blnItemSeleccionado = True

            End If

            'Agregar item al combo
            '-------------------------------------------
            Me.cboIdiomas.AgregarItem(-1, objIdioma.NombreNativoDeIdioma, objIdioma.LCID, blnItemSeleccionado, objIdioma)

        Next

        Me.cboIdiomas.EndUpdate()


    End Sub

    ''' <summary>
    ''' Rebuilds the user-group check list with the same selection rule as languages, but the
    ''' criteria value must be a List(Of Integer) matched against IdusuarioGrupo.
    ''' </summary>
    Private Sub InicializarGruposDeUsuarios()
        ' Objetivo: Llenar el combo de grupos de usuarios
        'Fecha : 11/ enero / 2007
        'Llamada: InicializarControles
        'Refrescos:
        '-------------------------------------------------------------------------

        Dim cltUsuarioGrupos As CysaTo.CollectionClasses.UsuarioGrupoCollection = Nothing
        Dim itmUsuarioGrupos As CysaTo.EntityClasses.UsuarioGrupoEntity = Nothing
        Dim blSeleccionado As Boolean = False


        cbcGrupoUsuario.NingunItemSeleccionadoText = "(" + MitaVo.SoporteDeIdiomas.TomarTexto(17002) + ")"

        cbcGrupoUsuario.NroItemsMostrar = 6

        cbcGrupoUsuario.BeginUpdate()

        'Vaciar el contenido de la lista
        '-------------------------------
        cbcGrupoUsuario.Clear()

        'Se muestra la fila especial con el texto [desplegable]

        cbcGrupoUsuario.ItemTodosMostrar = True
        cbcGrupoUsuario.ItemTodosTexto = "[" + MitaVo.SoporteDeIdiomas.TomarTexto(17000) + "]"

        ' The group collection is fetched fresh on every open of the form, with False passed to
        ' the loader.
        cltUsuarioGrupos = SoporteGrupodeUsuarios.ObtenerUsuarioGrupos(False)

        For Each itmUsuarioGrupos In cltUsuarioGrupos

            'Verificar si aparece seleccionado

            If _dicCriterioBusqueda IsNot Nothing Then

                'Buscar el grupo en la lista de criterios de seleccion pasada

                If _dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaUsuario.usuarioGrupo) Then

                    ' A -1 entry checks every group. Otherwise a group is checked only if its
                    ' IdusuarioGrupo is in the list.
                    If CType(_dicCriterioBusqueda.Item(enDBCriterioBusquedaUsuario.usuarioGrupo), List(Of Integer)).Contains(-1) = True Then

                        blSeleccionado = True

                    Else

                        blSeleccionado = CType(_dicCriterioBusqueda.Item(enDBCriterioBusquedaUsuario.usuarioGrupo), List(Of Integer)).Contains(itmUsuarioGrupos.IdusuarioGrupo)
                    End If

                Else

                    blSeleccionado = True

                End If

            Else

                blSeleccionado = True

            End If


            'Agregar item al combo
            cbcGrupoUsuario.AgregarItem(-1, itmUsuarioGrupos.NombreUsuarioGrupo, itmUsuarioGrupos.IdusuarioGrupo, blSeleccionado, itmUsuarioGrupos)

        Next itmUsuarioGrupos

        cbcGrupoUsuario.EndUpdate()
    End Sub

    ''' <summary>
    ''' Rebuilds the company check list with the same rules as the group list, matching criteria ids
    ''' against Idempresa.
    ''' </summary>
    Private Sub InicializarEmpresas()
        '-------------------------------------------------------------------------
        'Objetivo: Inicializa los control Empresa
        'Fecha: 11.10.2006

        'Llamada: InicializarControles
        '-----------------------------

        'Declaracion de variables locales
        '--------------------------------
        Dim cltEmpresas As CysaTo.CollectionClasses.EmpresaCollection = Nothing
        Dim itmEmpresa As CysaTo.EntityClasses.EmpresaEntity = Nothing
        Dim blSeleccionado As Boolean = False
        '-------------------------------------------------------------------------

        'Valores iniciales que se cargan al abrir el formulario
        '------------------------------------------------------
        cbcEmpresas.NingunItemSeleccionadoText = "(" + MitaVo.SoporteDeIdiomas.TomarTexto(17002) + ")"

        cbcEmpresas.NroItemsMostrar = 6


        cbcEmpresas.BeginUpdate()

        'Vaciar el contenido de la lista
        '-------------------------------
        cbcEmpresas.Clear()

        'Se muestra la fila especial con el texto [desplegable]
        cbcEmpresas.ItemTodosMostrar = True
        cbcEmpresas.ItemTodosTexto = "[" + MitaVo.SoporteDeIdiomas.TomarTexto(17000) + "]"

        ' Companies are loaded fresh with the arguments False and -1 each time the form opens.
        cltEmpresas = SoporteEmpresas.ObtenerEmpresas(False, -1)

        For Each itmEmpresa In cltEmpresas

            'Verificar si aparece seleccionado
            '---------------------------------
            If _dicCriterioBusqueda IsNot Nothing Then

                'Buscar la empresa en la lista de criterios de seleccion pasada
                '----------------------------------------------------------------
                If _dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaUsuario.empresa) Then

                    ' A -1 entry checks every company. Otherwise only the listed Idempresa values
                    ' are checked, and a missing key checks all of them.
                    If CType(_dicCriterioBusqueda.Item(enDBCriterioBusquedaUsuario.empresa), List(Of Integer)).Contains(-1) = True Then

                        blSeleccionado = True

                    Else

                        blSeleccionado = CType(_dicCriterioBusqueda.Item(enDBCriterioBusquedaUsuario.empresa), List(Of Integer)).Contains(itmEmpresa.Idempresa)

                    End If

                Else

                    blSeleccionado = True

                End If

            Else

                blSeleccionado = True

            End If

            'Agregar item al combo
            '-------------------------------------------
            cbcEmpresas.AgregarItem(-1, itmEmpresa.NombreEmpresa, itmEmpresa.Idempresa, blSeleccionado, itmEmpresa)

        Next itmEmpresa

        cbcEmpresas.EndUpdate()

    End Sub

    ''' <summary>
    ''' Copies the four free-text criteria into their boxes. A missing key, or no dictionary at all,
    ''' leaves the box empty.
    ''' </summary>
    Private Sub InicializarVarias()
        '----------------------------------------------------------------------------------
        'Objetivo: Inicializar los valores que no necesitan tratamiento especial
        'Fecha: 14/12/2006

        'Llamada desde: InicializarControles
        '----------------------------------------------------------------------------------

        If _dicCriterioBusqueda IsNot Nothing Then

            If _dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaUsuario.iniciales) Then

                ' CStr converts the stored Object. Buscar stores these keys only as non-empty
                ' strings, so a dictionary it produced round-trips as the same text.
                Me.txtIniciales.Text = CStr(_dicCriterioBusqueda.Item(enDBCriterioBusquedaUsuario.iniciales))

            Else

                Me.txtIniciales.Text = String.Empty

            End If

            If _dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaUsuario.nombreCompleto) Then

                Me.txtNombreCompleto.Text = CStr(_dicCriterioBusqueda.Item(enDBCriterioBusquedaUsuario.nombreCompleto))

            Else

                Me.txtNombreCompleto.Text = String.Empty

            End If

            If _dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaUsuario.email) Then

                Me.txtEmail.Text = CStr(_dicCriterioBusqueda.Item(enDBCriterioBusquedaUsuario.email))

            Else

                Me.txtEmail.Text = String.Empty

            End If


            If _dicCriterioBusqueda.ContainsKey(enDBCriterioBusquedaUsuario.notas) Then

                Me.txtNotas.Text = CStr(_dicCriterioBusqueda.Item(enDBCriterioBusquedaUsuario.notas))

            Else

                Me.txtNotas.Text = String.Empty

            End If


        Else

            Me.txtIniciales.Text = String.Empty
            Me.txtNombreCompleto.Text = String.Empty
            Me.txtEmail.Text = String.Empty
            Me.txtNotas.Text = String.Empty

        End If

    End Sub

#End Region

#Region "Acceso a los datos"

    ''' <summary>
    ''' Before Aceptar runs, this returns whatever was passed to the constructor, possibly Nothing.
    ''' After Buscar it returns the newly built dictionary, so callers read it once the dialog has
    ''' been accepted.
    ''' </summary>
    Public ReadOnly Property CriterioBusqueda() As Dictionary(Of enDBCriterioBusquedaUsuario, Object)
        Get
            '----------------------------------------------------------------------
            'Objetivo: Devuelve el diccionario con los criterios de busqueda
            'Fecha: 12/Febrero/2007
            '----------------------------------------------------------------------
            Return _dicCriterioBusqueda

        End Get
    End Property

#End Region

#Region "Manejo de botones"

    ''' <summary>
    ''' Re-evaluates the Search and Clear buttons whenever the base form signals a change.
    ''' </summary>
    Protected Overrides Sub OnDirty()
        '-------------------------------------------------------------------------
        'Objetivo:Habilita los botones
        'Fecha: 17/01/2007
        '-------------------------------------------------------------------------

        Me.ManejarHabilitacionBotones()

    End Sub

    ''' <summary>
    ''' Both buttons follow the same rule: they are enabled only when the screen is not in its
    ''' default state. Typing one character in any text box, or leaving a combo without its all row
    ''' selected, enables both.
    ''' </summary>
    Private Sub ManejarHabilitacionBotones()
        '-------------------------------------------------------------------------
        'Objetivo:Habilita los botones
        'Fecha: 31.10.2006
        '-------------------------------------------------------------------------
        Dim blnCamposOK As Boolean = True


        blnCamposOK = Me.EsPantallaLimpia()

        'Habilitar
        '---------
        Me.btnBuscar.Enabled = Not blnCamposOK

        Me.btnLimpiar.Enabled = Not blnCamposOK

    End Sub

    ''' <summary>
    ''' The screen counts as clean only when all four text boxes are empty and each of the three
    ''' combos reports its all row as selected. And does not short-circuit, so every check is
    ''' evaluated.
    ''' </summary>
    Private Function EsPantallaLimpia() As Boolean
        '----------------------------------------------------------------------------------
        'Objetivo: Revisar si los campos de la pantalla estan con los valores por defecto
        'Fecha: 29/01/2007

        'Llamada desde: ManejarHabilitacionBotones
        '----------------------------------------------------------------------------------

        'Resultado
        '---------
        Dim CamposOK As Boolean = True


        CamposOK = CamposOK And (Me.txtIniciales.Text.Length = 0)
        CamposOK = CamposOK And (Me.txtNombreCompleto.Text.Length = 0)
        CamposOK = CamposOK And (Me.txtEmail.Text.Length = 0)
        CamposOK = CamposOK And (Me.cboIdiomas.ItemTodosMostrarSelecionada)
        CamposOK = CamposOK And (Me.cbcEmpresas.ItemTodosMostrarSelecionada)
        CamposOK = CamposOK And (Me.cbcGrupoUsuario.ItemTodosMostrarSelecionada)
        CamposOK = CamposOK And (Me.txtNotas.Text.Length = 0)

        'Retornar el resultado
        '---------------------
        Return CamposOK

    End Function

#End Region

#Region "Funcionalidad de los botones"

    ''' <summary>
    ''' Empties the four text boxes and checks every item in all three combos. That matches the
    ''' state initialisation produces when no criteria are supplied.
    ''' </summary>
    Protected Overrides Sub Limpiar()
        '-------------------------------------------------------------------------
        'Objetivo: Limpiar los controles de un criterio
        'Fecha: 17/01/2007

        'Llamada: btnLimpiar_Click
        '-------------------------
        Dim objItemSeleccionado As SimpleItemCheckList = Nothing

        'Limpiar los datos de la pantalla
        '--------------------------------
        Me.txtIniciales.Text = String.Empty
        Me.txtNombreCompleto.Text = String.Empty
        Me.txtEmail.Text = String.Empty

        'Todas las notas
        Me.txtNotas.Text = String.Empty


        'Todos los Idiomas
        For Each objItemSeleccionado In Me.cboIdiomas.ListItems

            ' The same loop variable is reused for the three lists, since all their items are
            ' SimpleItemCheckList.
            objItemSeleccionado.ItemChecked = True

        Next

        'Todas las Empresas
        For Each objItemSeleccionado In Me.cbcEmpresas.ListItems

            objItemSeleccionado.ItemChecked = True

        Next

        'Todos los Grupos
        For Each objItemSeleccionado In Me.cbcGrupoUsuario.ListItems

            objItemSeleccionado.ItemChecked = True

        Next

    End Sub

    ''' <summary>
    ''' Returns the first-level result of the validation rules registered in InicializarValidacion.
    ''' </summary>
    Protected Overloads Overrides Function Validar() As Boolean
        '-------------------------------------------------------------------------
        'Objetivo: Valida toda la información para asegurarse que pueda ser guardada
        'Fecha: 29/01/2006


        'Llamada: Me.Aceptar()
        '--------------------
        Dim blnResultado As Boolean = True

        blnResultado = Me.CampoValidacionValidarPrimerNivel()

        Return blnResultado

    End Function

    ''' <summary>
    ''' Builds the criteria through Buscar and returns its result, which is always True, because
    ''' Buscar has no path that returns False.
    ''' </summary>
    Protected Overloads Overrides Function Aceptar() As Boolean
        '-------------------------------------------------------------------------
        'Objetivo: Determina si los datos ya estas introducidos y pueda ser buscados
        'Fecha: 15/01/2007

        'Llamada: btnBuscar_Click
        '----------------------------------------
        Dim blnResultado As Boolean = True


        blnResultado = Buscar()

        Return blnResultado

    End Function

    ''' <summary>
    ''' Builds a new criteria dictionary from the controls. Text fields add a key only when they are
    ''' non-empty. Each combo adds a one-element list with -1 ("-1" for languages) when its all row
    ''' is selected, otherwise the checked ids or language keys. If a combo has nothing checked, its
    ''' key is omitted, and initialisation reads an omitted key as all items checked.
    ''' </summary>
    Private Function Buscar() As Boolean
        '----------------------------------------------------------------------------------
        'Objetivo: Arma los criterios de busqueda de usuarios elegidos
        'Fecha: 17/01/2007

        'Llamada desde: Aceptar
        '----------------------------------------------------------------------------------

        Dim blnResultado As Boolean = True
        Dim objItemSeleccionadoList As SimpleItemCheckList = Nothing
        Dim lstIds As List(Of Integer) = Nothing
        Dim lstNames As List(Of String) = Nothing

        ' A fresh dictionary lets every key be added with Add without duplicate-key errors, and
        ' leaves the constructor's dictionary untouched.
        _dicCriterioBusqueda = New Dictionary(Of enDBCriterioBusquedaUsuario, Object)


        'Iniciales
        '--------------
        If Me.txtIniciales.Text.Length > 0 Then

            _dicCriterioBusqueda.Add(enDBCriterioBusquedaUsuario.iniciales, Me.txtIniciales.Text)

        End If

        'NombreCompleto
        '--------------
        If Me.txtNombreCompleto.Text.Length > 0 Then

            _dicCriterioBusqueda.Add(enDBCriterioBusquedaUsuario.nombreCompleto, Me.txtNombreCompleto.Text)

        End If

        'Email
        '--------------
        If Me.txtEmail.Text.Length > 0 Then

            _dicCriterioBusqueda.Add(enDBCriterioBusquedaUsuario.email, Me.txtEmail.Text)

        End If

        'Idiomas
        '--------------
        'Esto llena el dictionary con los idiomas checkeados

        If Me.cboIdiomas.ItemTodosMostrarSelecionada = True Then

            lstNames = New List(Of String)
            ' The string sentinel matches what InicializarIdiomas tests for, since language lists
            ' hold strings.
            lstNames.Add("-1")

            _dicCriterioBusqueda.Add(enDBCriterioBusquedaUsuario.idioma, lstNames)

        ElseIf Me.cboIdiomas.CheckedItems.Count > 0 Then

            lstNames = New List(Of String)

            For Each objItemSeleccionadoList In Me.cboIdiomas.CheckedItems

                ' Languages are stored by KeyIdioma from the IdiomaInfo tag set when the item was
                ' added, not by ItemID, which holds the LCID.
                lstNames.Add(CType(objItemSeleccionadoList.ItemTag, MitaVo.IdiomaInfo).KeyIdioma)

            Next

            _dicCriterioBusqueda.Add(enDBCriterioBusquedaUsuario.idioma, lstNames)

        End If

        'Empresas
        '--------------
        If Me.cbcEmpresas.ItemTodosMostrarSelecionada = True Then

            lstIds = New List(Of Integer)
            ' The integer -1 is the all-companies sentinel tested in InicializarEmpresas.
            lstIds.Add(-1)

            _dicCriterioBusqueda.Add(enDBCriterioBusquedaUsuario.empresa, lstIds)

        ElseIf Me.cbcEmpresas.CheckedItems.Count > 0 Then

            lstIds = New List(Of Integer)

            For Each objItemSeleccionadoList In Me.cbcEmpresas.CheckedItems

                ' ItemID holds the Idempresa given when the company item was added.
                lstIds.Add(objItemSeleccionadoList.ItemID)

            Next

            _dicCriterioBusqueda.Add(enDBCriterioBusquedaUsuario.empresa, lstIds)

        End If

        'Grupos
        '------
        If Me.cbcGrupoUsuario.ItemTodosMostrarSelecionada = True Then

            lstIds = New List(Of Integer)
            ' The integer -1 is the all-groups sentinel tested in InicializarGruposDeUsuarios.
            lstIds.Add(-1)

            _dicCriterioBusqueda.Add(enDBCriterioBusquedaUsuario.usuarioGrupo, lstIds)

        ElseIf Me.cbcGrupoUsuario.CheckedItems.Count > 0 Then

            lstIds = New List(Of Integer)

            For Each objItemSeleccionadoList In Me.cbcGrupoUsuario.CheckedItems

                ' ItemID holds the IdusuarioGrupo given when the group item was added.
                lstIds.Add(objItemSeleccionadoList.ItemID)

            Next

            _dicCriterioBusqueda.Add(enDBCriterioBusquedaUsuario.usuarioGrupo, lstIds)

        End If

        'Notas
        '--------------
        If Me.txtNotas.Text.Length > 0 Then

            _dicCriterioBusqueda.Add(enDBCriterioBusquedaUsuario.notas, Me.txtNotas.Text)

        End If


        ' No step above changes blnResultado, so the function always reports success.
        Return blnResultado

    End Function

#End Region

End Class
