' Collects client search criteria in a form with five fixed text boxes (txtNombre, txtCodigo,
' txtNIF, txtCuenta, txtNotas) plus one generated text box per user-defined client field of the
' selected company. The constructor loads those field definitions first, then creates and
' positions their boxes, adds titles and validation, fills every box from the criteria dictionary
' it was given, and sets the buttons. Generated boxes are found again by a name built from a
' shared prefix and the field's sequence number, so every later step depends on the layout step
' having created them. On accept, the criteria are rebuilt from the non-empty boxes and exposed
' through CriterioBusqueda, with the same keys the prefill reads, so a returned dictionary can
' prefill a new instance.
Imports DorraVik
Imports CysaTo.EntityClasses
Imports CysaTo
Imports QuameDor
Imports MimeNix
Imports RalvoNia
Imports CysaTo.FactoriesClasses
Imports CysaTo.CollectionClasses
Imports SD.LLBLGen.Pro.ORMSupportClasses


Public Class frmClienteBuscar
    Inherits ElviLin.frmBase

    ''' <summary>
    ''' Prefix for the names of generated boxes; the field's sequence is appended, so sequence 3
    ''' gives "txtUsuarioCampos3", and every lookup through Me.Controls.Item rebuilds this exact
    ''' name.
    ''' </summary>
    Public Const CDU_CamposDeUsusarioFieldKey As String = "txtUsuarioCampos"

    ''' <summary>
    ''' Criteria keyed "1" to "5" for the fixed boxes and "6S" plus the sequence for user fields;
    ''' Nothing means nothing is prefilled, and Buscar replaces it with a new dictionary.
    ''' </summary>
    Dim _dicCriterioBusqueda As Dictionary(Of String, Object) = Nothing
    ''' <summary>
    ''' Loaded once in InicializarPantalla; layout, titles, validation, prefill, clearing and
    ''' searching all iterate this same collection.
    ''' </summary>
    Dim _colClienteCamposDeUsuarios As UsuarioCamposClienteMasterCollection = Nothing

    Public Sub New(ByVal dicCriterioBusqueda As Dictionary(Of String, Object))

        Me.InitializeComponent()

        ' Nueva instancia
        MyBase.ModoPantalla = DorraVik.IBackgroundSkinBase.enModoPantalla.consultar

        _dicCriterioBusqueda = dicCriterioBusqueda

        ' Order matters: InicializarPantalla loads the field definitions that
        ' InicializarControlesPosicion turns into boxes, and the title, validation and prefill
        ' steps look those boxes up by name, so they must run afterwards.
        InicializarPantalla()
        InicializarControlesPresentacionVisual()
        InicializarControlesPosicion()
        InicializarEventosDePantalla()
        InicializarControles()
        InicializarCamposTitulos()
        InicializarValidacion()
        ' Runs after the prefill so the buttons reflect any criteria passed in.
        ManejarHabilitacionBotones()
        Me.EsInitializado = True
    End Sub
    Private Sub InicializarPantalla()
        Me.PermiteCambiarTamano = False
        Me.PermiteCerrar = True
        Me.IgnorarIsDirty = True

        Me.PantallaBackgroundPaint = New BackgroundSkinPantellaStandard
        Me.Header = MitaVo.SoporteDeIdiomas.TomarTexto(24200)
        Me.HeaderImage = My.Resources.ClienteBuscar_48x48

        ' 
        ' Busqueda campos de usuario
        '
        _colClienteCamposDeUsuarios = GTAccesoCapaDatosSoporte.SoporteCamposDeUsuarios.ObtenerCamposDeUsuariosCliente(AlroVio.SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa, False)

    End Sub
    Private Sub InicializarControlesPresentacionVisual()
        Dim fuente As Font = Nothing
        Dim campoAlto As Integer = -1
        Dim camposContenidoTextoTamano As Integer = -1
        Dim campoAltoItem As Integer = -1

        fuente = SchemaFuente.FuenteCamposContenido
        campoAlto = SchemaFuente.CampoTamano
        camposContenidoTextoTamano = SchemaFuente.CamposContenidoTextoTamano
        campoAltoItem = SchemaFuente.CampoTamanoItem

        With Me
            .txtNombre.Font = fuente
            .txtCodigo.Font = fuente
            .txtNIF.Font = fuente
            .txtCuenta.Font = fuente
            .txtNotas.Font = fuente

            .txtNombre.Height = campoAlto
            .txtCodigo.Height = campoAlto
            .txtNIF.Height = campoAlto
            .txtCuenta.Height = campoAlto
            ' Notes box height grows with the font size, using a smaller factor for large fonts:
            ' size 10 gives 8 + 40 = 48, size 14 gives 8 + 42 = 50.
            If camposContenidoTextoTamano > 12 Then
                .txtNotas.Height = 8 + (camposContenidoTextoTamano * 3)
            Else
                .txtNotas.Height = 8 + (camposContenidoTextoTamano * 4)
            End If
        End With

    End Sub
    Private Sub InicializarControlesPosicion()
        Dim izquierda As Integer = -1
        Dim arriba As Integer = -1
        Dim incrementoHorizontal As Integer = -1
        Dim incrementoVerticalCabecera As Integer = -1
        Dim campoAlto As Integer = -1
        Dim btnHeight As Integer = -1
        Dim anchoPantalla As Integer = 175
        Dim enabled As Boolean = False
        Dim cantMaxColumnasPorLinea As Integer = -1
        Dim columna As Integer = -1
        Dim fila As Integer = -1
        Dim fuente As Font = Nothing

        Dim camposUsAltueraEnLineas As Integer = -1

        Dim cduVisual As UsuarioCamposClienteMasterEntity = Nothing
        Dim cduControl As MimeNix.GTTextBox = Nothing


        ' Top
        arriba = Me.PantallaBackgroundPaint.CabeceraLineaTope + SchemaFuente.PantallaBorde + SchemaFuente.CamposTitulosFuenteTamano
        ' Lado izquierdo
        izquierda = SchemaFuente.PantallaBorde
        ' Incremento horizontal
        incrementoHorizontal = SchemaFuente.PantallaControlesIncrHorz
        ' Incremento Vertical
        incrementoVerticalCabecera = SchemaFuente.CampoIncrementoVerticalConCabecera
        ' Altura de botones
        btnHeight = SchemaFuente.BotoneHeight
        ' Campo Alto
        campoAlto = SchemaFuente.CampoTamano

        fuente = SchemaFuente.FuenteCamposContenido

        enabled = True

        ' Roughly square grid for the user fields plus three fixed slots: 6 fields give
        ' Floor(Sqrt(9)) = 3 columns, while 0 to 5 fields give at most 2, so the minimum below
        ' takes effect.
        cantMaxColumnasPorLinea = Math.Floor(Math.Sqrt(_colClienteCamposDeUsuarios.Count + 3))

        If cantMaxColumnasPorLinea < 2 Then
            cantMaxColumnasPorLinea = 2
        End If

        ' Rows needed before txtNotas: 6 fields in 3 columns divide evenly, so 9 / 3 + 1 = 4; 2
        ' fields in 2 columns leave a remainder, so Floor(5 / 2) + 2 = 4.
        If (_colClienteCamposDeUsuarios.Count + 3) Mod cantMaxColumnasPorLinea > 0 Then
            camposUsAltueraEnLineas = Math.Floor((_colClienteCamposDeUsuarios.Count + 3) / cantMaxColumnasPorLinea) + 2
        Else
            camposUsAltueraEnLineas = (_colClienteCamposDeUsuarios.Count + 3) / cantMaxColumnasPorLinea + 1
        End If


        For Each cduVisual In _colClienteCamposDeUsuarios

            ' The sequence is shifted by 2 so user fields continue after the fixed boxes in the
            ' grid: sequence 1 with 2 columns gives (3 \ 2) + 1 = row 2 and 3 Mod 2 = column 1,
            ' beside txtCuenta.
            fila = Math.Floor((cduVisual.SecuenciaUsuarioCamposClienteMaster + 2) / cantMaxColumnasPorLinea) + 1
            columna = (cduVisual.SecuenciaUsuarioCamposClienteMaster + 2) Mod cantMaxColumnasPorLinea

            cduControl = New MimeNix.GTTextBox
            cduControl.Name = CDU_CamposDeUsusarioFieldKey & cduVisual.SecuenciaUsuarioCamposClienteMaster.ToString
            cduControl.TabStop = True
            cduControl.TabIndex = cduVisual.SecuenciaUsuarioCamposClienteMaster + 4
            cduControl.Width = anchoPantalla
            cduControl.Height = campoAlto
            cduControl.Font = fuente
            cduControl.Top = arriba + (incrementoVerticalCabecera * fila)
            ' Each column advances by one box width plus the horizontal gap, starting from a
            ' double border; column 2 sits at izquierda*2 + 2*(incrementoHorizontal + 175).
            cduControl.Left = (izquierda * 2) + (incrementoHorizontal * columna + anchoPantalla * columna)
            cduControl.Enabled = enabled
            cduControl.Visible = True
            Me.Controls.Add(cduControl)
        Next

        With Me
            .txtNombre.Top = arriba
            .txtNombre.Left = izquierda * 2
            ' txtNombre alone fills row 0 and spans every column and the gaps between them, like
            ' txtNotas below.
            .txtNombre.Width = anchoPantalla * cantMaxColumnasPorLinea + incrementoHorizontal * (cantMaxColumnasPorLinea - 1)
            .txtNombre.Enabled = enabled

            .txtCodigo.Top = arriba + incrementoVerticalCabecera
            .txtCodigo.Left = izquierda * 2
            .txtCodigo.Width = anchoPantalla
            .txtCodigo.Enabled = enabled

            .txtNIF.Top = arriba + incrementoVerticalCabecera
            .txtNIF.Left = izquierda * 3 + .txtCodigo.Width
            .txtNIF.Width = anchoPantalla
            .txtNIF.Enabled = enabled

            ' With two columns txtCuenta wraps to row 2 at the left edge; with three or four it
            ' shares row 1 as the third box after txtCodigo and txtNIF. Other column counts leave
            ' its position unchanged.
            Select Case cantMaxColumnasPorLinea
                Case Is = 2
                    .txtCuenta.Top = arriba + (incrementoVerticalCabecera * 2)
                    .txtCuenta.Left = izquierda * 2
                Case Is = 3, 4
                    .txtCuenta.Top = arriba + incrementoVerticalCabecera
                    .txtCuenta.Left = .txtNIF.Left + .txtNIF.Width + incrementoHorizontal
            End Select

            .txtCuenta.Width = anchoPantalla
            .txtCuenta.Enabled = enabled

            ' txtNotas sits below all user-field rows, at the row count computed above.
            .txtNotas.Top = arriba + (incrementoVerticalCabecera * camposUsAltueraEnLineas)
            .txtNotas.Left = izquierda * 2
            .txtNotas.Width = anchoPantalla * cantMaxColumnasPorLinea + incrementoHorizontal * (cantMaxColumnasPorLinea - 1)
            .txtNotas.Enabled = enabled

            ' The form width covers all columns and gaps plus two borders each side; the height
            ' adds the button row and three borders below txtNotas.
            .Width = (izquierda * 4) + (anchoPantalla * cantMaxColumnasPorLinea) + incrementoHorizontal * (cantMaxColumnasPorLinea - 1)
            .Height = .txtNotas.Top + .txtNotas.Height + btnHeight + (izquierda * 3)
        End With
    End Sub
    Private Sub InicializarCamposTitulos()
        Dim cduControl As MimeNix.GTTextBox = Nothing
        Dim cduVisual As UsuarioCamposClienteMasterEntity = Nothing


        With Me
            PantallaBackgroundPaint.LlevarTextoTitulo(.txtNombre, MitaVo.SoporteDeIdiomas.TomarTexto(12015), False)
            PantallaBackgroundPaint.LlevarTextoTitulo(.txtCodigo, MitaVo.SoporteDeIdiomas.TomarTexto(12008), False)
            PantallaBackgroundPaint.LlevarTextoTitulo(.txtNIF, MitaVo.SoporteDeIdiomas.TomarTexto(10016), False)
            PantallaBackgroundPaint.LlevarTextoTitulo(.txtCuenta, MitaVo.SoporteDeIdiomas.TomarTexto(12028), False)
            PantallaBackgroundPaint.LlevarTextoTitulo(.txtNotas, MitaVo.SoporteDeIdiomas.TomarTexto(12014), False)
        End With

        For Each cduVisual In _colClienteCamposDeUsuarios

            ' Lookup by the generated name; the box must already exist from
            ' InicializarControlesPosicion.
            cduControl = Me.Controls.Item(CDU_CamposDeUsusarioFieldKey & cduVisual.SecuenciaUsuarioCamposClienteMaster.ToString)
            PantallaBackgroundPaint.LlevarTextoTitulo(cduControl, cduVisual.NombreUsuarioCamposClienteMaster, False)

        Next

    End Sub
    Private Sub InicializarValidacion()
        Dim cduControl As MimeNix.GTTextBox = Nothing
        Dim cduVisual As UsuarioCamposClienteMasterEntity = Nothing

        ' Validation is skipped only in display-only mode; the constructor sets consultar, so it
        ' always runs here.
        If Not Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.solovisualizacion Then

            CampoValidacionAgregar(New CampoValidacionTextBox(Me, MyBase.errProveedor, CampoValidacionBase.enValidacionTipo.Cualquier, Me.txtNombre, 12015, False, 49), True)
            CampoValidacionAgregar(New CampoValidacionTextBox(Me, MyBase.errProveedor, CampoValidacionBase.enValidacionTipo.Cualquier, Me.txtCodigo, 12008, False, 29), True)
            CampoValidacionAgregar(New CampoValidacionTextBox(Me, MyBase.errProveedor, CampoValidacionBase.enValidacionTipo.Cualquier, Me.txtNIF, 10016, False, 29), True)
            CampoValidacionAgregar(New CampoValidacionTextBox(Me, MyBase.errProveedor, CampoValidacionBase.enValidacionTipo.Cualquier, Me.txtCuenta, 12028, False, 29), True)

            For Each cduVisual In _colClienteCamposDeUsuarios

                cduControl = Me.Controls.Item(CDU_CamposDeUsusarioFieldKey & cduVisual.SecuenciaUsuarioCamposClienteMaster.ToString)
                ' User fields have no text identifier, so -1 is passed with the field's own name
                ' as its title.
                CampoValidacionAgregar(New CampoValidacionTextBox(Me, MyBase.errProveedor, CampoValidacionBase.enValidacionTipo.Cualquier, cduControl, -1, cduVisual.NombreUsuarioCamposClienteMaster, False, 249), True)

            Next

            CampoValidacionAgregar(New CampoValidacionTextBoxMultiline(Me, MyBase.errProveedor, CampoValidacionBase.enValidacionTipo.Cualquier, Me.txtNotas, 12014, False, 249), True)
        End If
    End Sub
    Private Sub InicializarEventosDePantalla()
    End Sub
    Private Sub InicializarControles()
        InicializarVarias()
    End Sub
    Private Sub InicializarVarias()

        Dim keyDicionario As String = String.Empty

        Dim cduControl As MimeNix.GTTextBox = Nothing
        Dim cduVisual As UsuarioCamposClienteMasterEntity = Nothing

        ' Each box takes its value when its key is present and is blanked otherwise; the integer
        ' keys 1 to 5 are converted to the strings "1" to "5" to match the String-keyed
        ' dictionary.
        If Not _dicCriterioBusqueda Is Nothing Then

            ' Cliente principal
            If (_dicCriterioBusqueda.ContainsKey(1)) Then Me.txtNombre.Text = CStr(_dicCriterioBusqueda.Item(1)) Else Me.txtNombre.Text = String.Empty
            If (_dicCriterioBusqueda.ContainsKey(2)) Then Me.txtCodigo.Text = CStr(_dicCriterioBusqueda.Item(2)) Else Me.txtCodigo.Text = String.Empty
            If (_dicCriterioBusqueda.ContainsKey(3)) Then Me.txtNIF.Text = CStr(_dicCriterioBusqueda.Item(3)) Else Me.txtNIF.Text = String.Empty
            If (_dicCriterioBusqueda.ContainsKey(4)) Then Me.txtCuenta.Text = CStr(_dicCriterioBusqueda.Item(4)) Else Me.txtCuenta.Text = String.Empty
            If (_dicCriterioBusqueda.ContainsKey(5)) Then Me.txtNotas.Text = CStr(_dicCriterioBusqueda.Item(5)) Else Me.txtNotas.Text = String.Empty

            ' Campos de usuarios
            For Each cduVisual In _colClienteCamposDeUsuarios
                cduControl = Me.Controls.Item(CDU_CamposDeUsusarioFieldKey & cduVisual.SecuenciaUsuarioCamposClienteMaster.ToString)
                ' Same "6S" plus sequence key that Buscar writes, so criteria round-trip between
                ' searches.
                keyDicionario = "6S" & cduVisual.SecuenciaUsuarioCamposClienteMaster.ToString
                If _dicCriterioBusqueda.ContainsKey(keyDicionario) Then
                    cduControl.Text = CStr(_dicCriterioBusqueda.Item(keyDicionario))
                Else
                    cduControl.Text = String.Empty
                End If
            Next

        Else
            ' Cliente principal
            Me.txtNombre.Text = String.Empty
            Me.txtCodigo.Text = String.Empty
            Me.txtNIF.Text = String.Empty
            Me.txtCuenta.Text = String.Empty
            Me.txtNotas.Text = String.Empty

            ' Campos de usuarios
            For Each cduVisual In _colClienteCamposDeUsuarios
                cduControl = Me.Controls.Item(CDU_CamposDeUsusarioFieldKey & cduVisual.SecuenciaUsuarioCamposClienteMaster.ToString)
                cduControl.Text = String.Empty
            Next

        End If

    End Sub
    ''' <summary>
    ''' Criteria as given to the constructor until an accept runs Buscar, after which it holds the
    ''' newly built dictionary.
    ''' </summary>
    Public ReadOnly Property CriterioBusqueda() As Dictionary(Of String, Object)
        Get
            Return _dicCriterioBusqueda
        End Get
    End Property
    Protected Overrides Sub OnDirty()
        ManejarHabilitacionBotones()
    End Sub
    ''' <summary>
    ''' Search and clear are enabled only when at least one box, fixed or generated, contains text.
    ''' </summary>
    Private Sub ManejarHabilitacionBotones()

        Dim habilitadoBuscar As Boolean = True
        habilitadoBuscar = EsPantallaLimpia()

        Me.btnBuscar.Enabled = Not habilitadoBuscar
        Me.btnLimpiar.Enabled = Not habilitadoBuscar

    End Sub
    ''' <summary>
    ''' Combines the empty-text checks with a non-short-circuit And; the user-field loop stops at
    ''' the first non-empty box, or after one box if a fixed box already has text.
    ''' </summary>
    Private Function EsPantallaLimpia() As Boolean

        Dim resultado As Boolean = True

        Dim cduControl As MimeNix.GTTextBox = Nothing
        Dim cduVisual As UsuarioCamposClienteMasterEntity = Nothing

        resultado = resultado And Me.txtNombre.Text.Length = 0
        resultado = resultado And Me.txtCodigo.Text.Length = 0
        resultado = resultado And Me.txtNIF.Text.Length = 0
        resultado = resultado And Me.txtCuenta.Text.Length = 0
        resultado = resultado And Me.txtNotas.Text.Length = 0

        For Each cduVisual In _colClienteCamposDeUsuarios
            cduControl = Me.Controls.Item(CDU_CamposDeUsusarioFieldKey & cduVisual.SecuenciaUsuarioCamposClienteMaster.ToString)
            resultado = resultado And cduControl.Text.Length = 0
            If Not resultado Then
                Exit For
            End If

        Next
        Return resultado

    End Function
    ''' <summary>
    ''' Blanks the fixed and generated boxes but leaves the criteria dictionary as it is until the
    ''' next accept.
    ''' </summary>
    Protected Overrides Sub Limpiar()

        Dim cdu As SimpleItemCheckList = Nothing
        Dim cduControl As MimeNix.GTTextBox = Nothing
        Dim cduVisual As UsuarioCamposClienteMasterEntity = Nothing

        ' Cliente principal
        Me.txtNombre.Text = String.Empty
        Me.txtCodigo.Text = String.Empty
        Me.txtNIF.Text = String.Empty
        Me.txtCuenta.Text = String.Empty
        Me.txtNotas.Text = String.Empty

        ' Campos de usuarios
        For Each cduVisual In _colClienteCamposDeUsuarios
            cduControl = Me.Controls.Item(CDU_CamposDeUsusarioFieldKey & cduVisual.SecuenciaUsuarioCamposClienteMaster.ToString)
            cduControl.Text = String.Empty
        Next

    End Sub
    ''' <summary>
    ''' Result comes only from the first-level checks of the fields registered in
    ''' InicializarValidacion.
    ''' </summary>
    Protected Overrides Function Validar() As Boolean
        Dim resultado As Boolean = True
        resultado = CampoValidacionValidarPrimerNivel()
        Return resultado
    End Function
    ''' <summary>
    ''' Accepting means building the search criteria; the result comes from Buscar.
    ''' </summary>
    Protected Overrides Function Aceptar() As Boolean
        Dim resultado As Boolean = True
        resultado = Buscar()
        Return resultado
    End Function

    Private Function Buscar() As Boolean

        Dim resultado As Boolean = True
        Dim cduControl As MimeNix.GTTextBox = Nothing
        Dim cduVisual As UsuarioCamposClienteMasterEntity = Nothing

        ' A new instance, so the dictionary passed to the constructor is left unchanged and only
        ' the property exposes the new one.
        _dicCriterioBusqueda = New Dictionary(Of String, Object)

        ' 
        ' Cliente principal 
        ' 
        If Me.txtNombre.Text.Length > 0 Then
            ' Only non-empty boxes get a key, so an absent key means no filter on that field; the
            ' Integer key is stored as the String "1".
            _dicCriterioBusqueda.Add(1, Me.txtNombre.Text)
        End If

        If Me.txtCodigo.Text.Length > 0 Then
            _dicCriterioBusqueda.Add(2, Me.txtCodigo.Text)
        End If

        If Me.txtNIF.Text.Length > 0 Then
            _dicCriterioBusqueda.Add(3, Me.txtNIF.Text)
        End If

        If Me.txtCuenta.Text.Length > 0 Then
            _dicCriterioBusqueda.Add(4, Me.txtCuenta.Text)
        End If

        If Me.txtNotas.Text.Length > 0 Then
            _dicCriterioBusqueda.Add(5, Me.txtNotas.Text)
        End If

        ' 
        ' Busqueda campos de usuario
        '
        For Each cduVisual In _colClienteCamposDeUsuarios
            cduControl = Me.Controls.Item(CDU_CamposDeUsusarioFieldKey & cduVisual.SecuenciaUsuarioCamposClienteMaster.ToString)
            If cduControl.Text.Length > 0 Then
                ' Key "6S" plus the sequence, matching what InicializarVarias reads when
                ' prefilling.
                _dicCriterioBusqueda.Add("6" & "S" & cduVisual.SecuenciaUsuarioCamposClienteMaster.ToString, cduControl.Text)
            End If

        Next

        ' Always True; empty criteria give an empty dictionary, not Nothing.
        Return resultado

    End Function

End Class
