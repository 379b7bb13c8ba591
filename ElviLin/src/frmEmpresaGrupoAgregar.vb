' A form that collects a name and notes for a new company group and saves it. The constructor runs
' setup in a fixed order: screen chrome, fonts and heights, positions that depend on those
' heights, cleared fields, captions, then validation rules. Only after all of that is
' EsInitializado set. Validar checks the required fields and that the name is unique. Aceptar
' builds the entity, saves it, and keeps it so callers can read it through EmpresaGrupo.
Imports MimeNix
Imports TelsaTra
Imports MitaVo
Imports GTExportarImportar
Imports QuameDor
Imports GTAccesoCapaDatosSoporte
Imports CysaTo
Imports CysaTo.EntityClasses
Imports DorraVik

Public Class frmEmpresaGrupoAgregar

#Region "Definiciones"
    ''' <summary>
    ''' Stays Nothing until Aceptar runs, and is assigned before the save is attempted, so after a
    ''' failed save it still holds the unsaved entity.
    ''' </summary>
    Private _empresaGrupo As GrupoEmpresaEntity = Nothing
#End Region

#Region "Metodos Públicos"

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' The mode must be set before the setup calls, because positioning enables the text boxes
        ' only in Alta or Modificacion and validation rules are skipped in CuadroDialogo.
        ModoPantalla = IBackgroundSkinBase.enModoPantalla.Alta
        InicializarPantalla()
        ' Must run before InicializarControlesPosicion, which reads txtNotas.Height to size the
        ' form.
        InicializarControlesPresentacionVisual()
        InicializarControlesPosicion()
        InicializarEventosDePantalla()

        InicializarControles()

        InicializarCamposTitulos()
        InicializarValidacion()

        EsInitializado = True
    End Sub

    Private Sub InicializarPantalla()
        Me.PermiteCambiarTamano = False
        Me.PermiteCerrar = True

        Me.PantallaBackgroundPaint = New BackgroundSkinPantellaStandard
        Me.Header = SoporteDeIdiomas.TomarTexto(32206)
        Me.HeaderImage = My.Resources.EmpresaGrupoAgregar_48x48
    End Sub

    Private Sub InicializarControlesPresentacionVisual()
        Dim fuente As System.Drawing.Font = Nothing
        Dim tamano As Int32 = -1
        Dim tamanoItem As Int32 = -1
        Dim tamanoTextoContenido As Int32 = -1

        fuente = SchemaFuente.FuenteCamposContenido
        tamano = SchemaFuente.CampoTamano
        tamanoTextoContenido = SchemaFuente.CamposContenidoTextoTamano

        tamanoItem = SchemaFuente.CampoTamanoItem

        Me.txtNombre.Font = fuente
        Me.txtNotas.Font = fuente
        Me.txtNombre.Height = tamano
        Me.txtNotas.Height = tamano
        ' Larger fonts get three lines of notes and smaller ones four, e.g. size 10 gives 8 + 40 =
        ' 48 and size 14 gives 8 + 42 = 50.
        If tamanoTextoContenido > 12 Then
            Me.txtNotas.Height = 8 + (tamanoTextoContenido * 3)
        Else
            Me.txtNotas.Height = 8 + (tamanoTextoContenido * 4)
        End If

    End Sub

    Private Sub InicializarControlesPosicion()
        Dim width As Int32 = 350
        Dim top As Int32 = -1
        Dim izq As Int32 = -1
        Dim horz As Int32 = -1
        Dim vert As Int32 = -1
        Dim boton As Int32 = -1
        Dim enabled As Boolean = False

        ' Starting below the header line, border and title font size leaves room for the caption
        ' drawn above the first field.
        top = Me.PantallaBackgroundPaint.CabeceraLineaTope + SchemaFuente.PantallaBorde + SchemaFuente.CamposTitulosFuenteTamano
        izq = SchemaFuente.PantallaBorde
        horz = SchemaFuente.PantallaControlesIncrHorz
        vert = SchemaFuente.CampoIncrementoVerticalConCabecera
        boton = SchemaFuente.BotoneHeight

        enabled = Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Alta Or Me.ModoPantalla = IBackgroundSkinBase.enModoPantalla.Modificacion

        Me.txtNombre.Top = top
        Me.txtNombre.Left = izq * 2
        Me.txtNombre.Width = width
        Me.txtNombre.Enabled = enabled


        Me.txtNotas.Top = top + (vert * 1)
        Me.txtNotas.Left = izq * 2
        Me.txtNotas.Width = width
        Me.txtNotas.Enabled = enabled

        ' With a border of 10 this gives 40 + 350 = 390; the horizontal increment is multiplied by
        ' zero and adds nothing.
        Me.Width = izq * 4 + (width * 1) + (horz * 0)
        ' Room is left below the notes box for the button row plus three borders.
        Me.Height = Me.txtNotas.Top + Me.txtNotas.Height + boton + izq * 3
    End Sub

    Private Sub InicializarCamposTitulos()
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtNombre, SoporteDeIdiomas.TomarTexto(12015), True)
        Me.PantallaBackgroundPaint.LlevarTextoTitulo(Me.txtNotas, SoporteDeIdiomas.TomarTexto(12014), False)
    End Sub

    Private Sub InicializarValidacion()
        ' Rules are registered only outside dialog mode, matching Validar, which returns True at
        ' once in that mode.
        If ModoPantalla <> IBackgroundSkinBase.enModoPantalla.CuadroDialogo Then

            Me.CampoValidacionAgregar(New CampoValidacionTextBox(Me, errProveedor, CampoValidacionBase.enValidacionTipo.Requerido, Me.txtNombre, 12015, True, 49), True)

            Me.CampoValidacionAgregar(New CampoValidacionTextBoxMultiline(Me, errProveedor, CampoValidacionBase.enValidacionTipo.Requerido, Me.txtNotas, 12014, False, 249), True)

        End If

    End Sub

    Private Sub InicializarEventosDePantalla()

    End Sub

    Private Sub InicializarControles()

        InicializarVarias()

    End Sub

    Private Sub InicializarVarias()
        ' A new record always starts with empty fields.
        txtNombre.Text = String.Empty
        txtNotas.Text = String.Empty
    End Sub

    Public ReadOnly Property EmpresaGrupo() As GrupoEmpresaEntity
        Get
            Return _empresaGrupo
        End Get
    End Property

#End Region


#Region "Procedimientos Generados por Windows"

    ''' <summary>
    ''' Valida la pantalla para poder aceptar la pantalla.
    ''' </summary>
    ''' <returns>True o False en caso de poder aceptar la pantalla.</returns>
    Protected Overrides Function Validar() As Boolean
        Dim resultado As Boolean = True
        Dim nombreUnico As Boolean = False

        nombreUnico = False

        If ModoPantalla = IBackgroundSkinBase.enModoPantalla.CuadroDialogo Then
            Return True
        End If

        ' The first-level result is kept, but the uniqueness check still runs so both kinds of
        ' error can be flagged together.
        resultado = Me.CampoValidacionValidarPrimerNivel

        ' The uniqueness lookup runs only when the name passed its own rule and is not blank after
        ' trimming.
        If Me.CampoValidacionPassedValidacion(txtNombre) AndAlso txtNombre.Text.Trim.Length > 0 Then
            nombreUnico = SoporteEmpresas.VerificaEmpresaGrupoNombreUnico(txtNombre.Text.Trim)
            If Not nombreUnico Then
                ' The trimmed name is inserted into the message so the user sees which name is
                ' taken.
                Me.CampoValidacionSetError(txtNombre, SoporteDeIdiomas.TomarTextoConArgs(33607, (txtNombre.Text.Trim)))
                resultado = False
            End If
        End If

        Return resultado
    End Function

    Protected Overrides Function Aceptar() As Boolean
        Dim res As Boolean = True
        Dim msj As String = String.Empty

        ' A fresh entity is built on each call, with trimmed values matching what Validar checked.
        _empresaGrupo = New GrupoEmpresaEntity()

        _empresaGrupo.NombreGrupoEmpresa = txtNombre.Text.Trim()
        _empresaGrupo.NotasGrupoEmpresa = txtNotas.Text.Trim()

        Try
            SoporteEmpresas.AgregarEmpresaGrupo(_empresaGrupo, Nothing)
            res = True

        Catch ex As Exception
            ' The message shows the last inner exception's text after two line breaks; returning
            ' False tells the base form the save did not succeed.
            msj = Environment.NewLine & Environment.NewLine & TelsaTra.DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
            AyudaPantalla.MostrarMensajeModal(Me, Header, SoporteDeIdiomas.TomarTextoConArgs(16006, msj), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, "", "", "")
            res = False
        End Try

        Return res
    End Function

#End Region

End Class
