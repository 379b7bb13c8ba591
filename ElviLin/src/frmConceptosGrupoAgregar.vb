' Runs a modal form that adds a concept group. The constructor sets add mode, then runs the setup
' steps in order: fonts and sizes, layout, controls, field titles and validation rules. The
' constructor then sets EsInitializado. Validar runs the field rules from the base form, then
' checks that the trimmed name is not already used by another concept group. Aceptar builds a
' ConceptoGrupoEntity for the selected company and saves it through SoporteConceptos. The calling
' form gets that entity from ConceptoGrupo. If saving fails, Aceptar shows the error and returns
' False.
Imports MimeNix
Imports QuameDor
Imports GTMetodosExtensionWinForm
Imports QuameDor.CampoValidacionBase
Imports CysaTo
Imports CysaTo.EntityClasses
Imports CysaTo.HelperClasses
Imports CysaTo.FactoryClasses
Imports MitaVo.SoporteDeIdiomas
Imports DorraVik
Imports GTAccesoCapaDatosSoporte
Imports GTAccesoCapaDatosSoporteGeneral
Imports SD.LLBLGen.Pro.ORMSupportClasses
Imports AlroVio


Public Class frmConceptosGrupoAgregar : Inherits frmBase
    ''' <summary>
    ''' Stays Nothing until Aceptar runs. Aceptar assigns it before the save, so ConceptoGrupo also
    ''' returns the unsaved entity after a failed insert.
    ''' </summary>
    Private _conceptoGrupo As CysaTo.EntityClasses.ConceptoGrupoEntity = Nothing

#Region "Inicializacion de Pantalla..."
    Public Sub New()
        InitializeComponent()

        ' Must be set before the setup calls, because the layout enables the fields from this mode
        ' and validation rules are only registered outside read-only mode.
        Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.ModoAgregar

        InicializarPantalla()
        ' Must run before InicializarControlesPosicion, because the form height there is computed
        ' from the txtNotas.Height set here.
        InicializarControlesPresentacionVisual()
        InicializarControlesPosicion()
        InicializarEventosDePantalla()
        InicializarControles()
        InicializarCamposTitulos()
        InicializarValidacion()

        Me.EsInitializado = True

    End Sub

    Private Sub InicializarPantalla()

        Me.PermiteCambiarTamano = False
        Me.PermiteCerrar = True
        Me.PantallaBackgroundPaint = New BackgroundSkinPantellaStandard
        Me.Header = TomarTexto((26204)) 'titulo de la pantalla
        Me.HeaderImage = My.Resources.ConceptoGrupoAgregar_48x48
    End Sub

    Private Sub InicializarControlesPresentacionVisual()
        Dim fontNormal As Font = Nothing
        Dim campoHeight As Integer = -1
        Dim campoTamanoItem As Integer
        Dim campoTextoNotasTamaño As Integer = -1
        campoTamanoItem = -1

        fontNormal = SchemaFuente.FuenteCamposContenido
        campoHeight = SchemaFuente.CampoTamano
        campoTextoNotasTamaño = SchemaFuente.CamposContenidoTextoTamano
        campoTamanoItem = SchemaFuente.CampoTamanoItem

        Me.txtNombre.Font = fontNormal
        Me.txtNotas.Font = fontNormal

        Me.txtNombre.Height = campoHeight
        Me.txtNotas.Height = campoHeight

        ' Makes the notes box taller than the generic field height set above, scaled by text size.
        ' For example, size 10 gives 8 + 40 = 48 and size 14 gives 8 + 42 = 50. Larger fonts use
        ' three lines instead of four, so the box does not grow too much.
        If campoTextoNotasTamaño > 12 Then
            Me.txtNotas.Height = 8 + (campoTextoNotasTamaño * 3)
        Else
            Me.txtNotas.Height = 8 + (campoTextoNotasTamaño * 4)
        End If
    End Sub

    Private Sub InicializarControlesPosicion()
        Dim disenoPantallaTop As Integer = -1
        Dim disenoPantallaLeft As Integer = -1
        Dim disenoPantallaControlesHoriz As Integer = -1
        Dim disenoPantallaControlesVert As Integer = -1
        Dim anchoColumnaCampos As Integer = 350
        Dim alturaBotones = -1
        Dim pantallaEsAgregarOEditar As Boolean = False

        ' Starts below the header line, plus the border, plus one title font height, which leaves
        ' room for the title drawn above the first field.
        disenoPantallaTop = Me.PantallaBackgroundPaint.CabeceraLineaTope + SchemaFuente.PantallaBorde + SchemaFuente.CamposTitulosFuenteTamano
        disenoPantallaLeft = SchemaFuente.PantallaBorde
        disenoPantallaControlesHoriz = SchemaFuente.PantallaControlesIncrHorz
        disenoPantallaControlesVert = SchemaFuente.CampoIncrementoVerticalConCabecera
        alturaBotones = SchemaFuente.BotoneHeight
        ' The constructor sets ModoAgregar, so this is True here and both fields are editable.
        pantallaEsAgregarOEditar = (Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.ModoAgregar Or Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.ModoEditar)

#Region "Posicionamiento y tamaño inicial de los controles"
        Me.txtNombre.Top = disenoPantallaTop
        Me.txtNombre.Left = disenoPantallaLeft * 2
        Me.txtNombre.Width = anchoColumnaCampos
        Me.txtNombre.Enabled = pantallaEsAgregarOEditar


        ' Places the notes field one vertical field increment below the name field.
        Me.txtNotas.Top = Me.txtNombre.Top + (disenoPantallaControlesVert)
        Me.txtNotas.Left = disenoPantallaLeft * 2
        Me.txtNotas.Width = anchoColumnaCampos
        Me.txtNotas.Enabled = pantallaEsAgregarOEditar
#End Region

#Region "Posicionamiento y tamaño final de la pantalla"
        'posiciona la pantalla
        ' 2 disenoPantallaLeft porq uno es el de la izquierdamde la pantalla y otro el de la columna izquierda donde estan los campos
        ' 1 disenoPantallaLeft extra porq uno es el de la derecha de la pantalla
        Me.Width = (disenoPantallaLeft * 4) + (anchoColumnaCampos * 1) + (disenoPantallaControlesHoriz * 0)

        ' Top del ultimo control 
        ' va el alto mas entre el ultimo control y el panel inferior
        ' disenoPantallaTop del panel inferior, la mitad del panel inferior 
        ' y la mitad del alto del panel inferior
        Me.Height = (Me.txtNotas.Top + (Me.txtNotas.Height)) + alturaBotones + (disenoPantallaLeft * 3)
#End Region
    End Sub

    Private Sub InicializarCamposTitulos()

        'seteamos los Titulos
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtNombre, TomarTexto(12015), True)
        ' The Boolean passed here is True for the name and False for the notes, which matches the
        ' True/False given for the same fields in InicializarValidacion.
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtNotas, TomarTexto(12014), False)
    End Sub

    Private Sub InicializarValidacion()
        'Seteamos los tipos de validacion de los campos

        If (Me.ModoPantalla() <> IBackgroundSkinBase.enModoPantalla.ModoOnlyLectura) Then
            'nombre
            Me.CampoValidacionAgregar(New CampoValidacionTextBox(Me, _
                                                                 Me.errProveedor, _
                                                                 enValidacionTipo.enVTexto, _
                                                                 Me.txtNombre, _
                                                                 12015, _
                                                                 True, _
                                                                 49), _
                                      True)

            'notas
            Me.CampoValidacionAgregar(New CampoValidacionTextBoxMultiline(Me, _
                                                                          Me.errProveedor, _
                                                                          enValidacionTipo.enVTexto, _
                                                                          Me.txtNotas, _
                                                                          12014, _
                                                                          False, _
                                                                          249), _
                                      True)

        End If

    End Sub

    ''' <summary>
    ''' Empty: this form wires no extra events.
    ''' </summary>
    Private Sub InicializarEventosDePantalla()

    End Sub

    Private Sub InicializarControles()
        Me.InicializarVarias()
    End Sub

    Private Sub InicializarVarias()
        ' Starts both fields blank, so add mode never shows leftover values.
        Me.txtNombre.Text = String.Empty
        Me.txtNotas.Text = String.Empty
    End Sub


#End Region

    Public ReadOnly Property ConceptoGrupo() As CysaTo.EntityClasses.ConceptoGrupoEntity
        Get
            Return Me._conceptoGrupo
        End Get
    End Property

    Protected Overrides Function Validar() As Boolean
        Dim resultado As Boolean = True
        Dim nombreConceptoGrupoYaExistente As Boolean = False

        ' In read-only mode nothing can have changed, so validation passes without checking any
        ' field.
        If (Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.ModoOnlyLectura) Then
            Return True
        End If
        ' Keeps the base-form field result. Later steps can only lower it to False, never raise
        ' it, so an earlier failure is never hidden.
        resultado = Me.CampoValidacionValidarPrimerNivel()


        'validamos el nombre del concepto, si ya existe -> error
        If Me.CampoValidacionPassedValidacion(Me.txtNombre) AndAlso txtNombre.Text.Trim.Length > 0 Then
            ' The helper returns True when the name is unique, so False means a duplicate. For
            ' example, typing "  Ventas " checks "Ventas".
            nombreConceptoGrupoYaExistente = SoporteConceptos.VerificaConceptosGrupoNombreUnico(txtNombre.Text.Trim)
            If (nombreConceptoGrupoYaExistente = False) Then
                'Ya existe un grupo de conceptos con el mismo nombre.
                Me.CampoValidacionSetError(Me.txtNombre, TomarTextoConArgs((33607), New String() {Me.txtNombre.Text.Trim}))
                ' A duplicate name fails the whole form even if every field rule passed.
                resultado = False
            End If
        End If

        Return resultado
    End Function

    Protected Overrides Function Aceptar() As Boolean
        Dim resultado As Boolean = True
        Dim mensajeInnerExeptionStr As String = String.Empty
        'esto se usa para devolver al form que lo llamo
        _conceptoGrupo = New CysaTo.EntityClasses.ConceptoGrupoEntity()
        ' The group belongs to the company currently selected in the system preferences, not one
        ' chosen on this form.
        Me._conceptoGrupo.Idempresa = SistemaPreferencias.EmpresaSeleccionada.Empresa.Idempresa
        ' Name and notes are trimmed, the same way the uniqueness check in Validar trims the name.
        Me._conceptoGrupo.NombreConceptoGrupo = Me.txtNombre.Text.Trim
        Me._conceptoGrupo.NotasConceptoGrupo = Me.txtNotas.Text.Trim

        Try
            ' Any exception from the insert lands in the Catch block, so the caller gets False
            ' instead of an unhandled error.
            SoporteConceptos.AgregarConceptoGrupo(Me._conceptoGrupo)
            resultado = True

        Catch ex As Exception
            ' Takes the innermost exception's message and puts two line breaks in front of it, so
            ' it appears as a separate paragraph inside message 16006.
            mensajeInnerExeptionStr = Environment.NewLine & Environment.NewLine & TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)

            ' No se pudo insertar el/la grupo de Conceptos. <<msj1>>
            AyudaPantalla.MostrarMensajeModal(Me, _
                                              Me.Header, _
                                              TomarTextoConArgs(16006, _
                                                               New String() {mensajeInnerExeptionStr}), _
                                              frmMsgBox.enMsgBoxTipo.Error, _
                                              frmMsgBox.enMsgBoxBotones.OK, _
                                              "", _
                                              "", _
                                              "")
            ' Returning False reports to the caller that the group was not added, even though
            ' _conceptoGrupo is already filled.
            resultado = False
        End Try


        ' Returns True only when AgregarConceptoGrupo finished without throwing.
        Return resultado
    End Function
End Class
