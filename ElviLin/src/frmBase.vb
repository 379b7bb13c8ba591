' Provides a base dialog form whose button set, layout and closing behaviour follow the screen
' mode. The form is dragged and resized through client-area mouse handling and painted by an
' optional IPantallaBackgroundPaint. Derived forms register one validator per field, and the
' validators report edits, Enter, Escape and function keys back through ICampoValidacion. The
' dirty state is recomputed from the validators to mark the header and enable accepting. Accepting
' calls the overridable Validar then Aceptar hooks, sets ResultadoDePantalla and closes, while
' unforced closes of a dirty form ask before discarding. CampoValidacionManejarChangeLog turns
' changed fields into change-log text per control type.
Imports DorraVik
Imports RalvoNia
Imports TelsaTra
Imports System.Text
Imports MitaVo
Imports QuameDor
Imports MimeNix
Imports AlroVio
Imports GTAccesoCapaDatosSoporte
Public Class frmBase
    Inherits DALNENIAForm
    Implements ICampoValidacion, IPantallaStandard

#Region " Windows Form Designer generated code "
    ''' <summary>
    ''' Wires every mouse, resize and closing handler and every button's click and key handler,
    ''' localizes the standard captions and sizes the buttons from the font schema. The validator
    ''' dictionary is created here, so the *Llevar setters can call ContainsKey before any field is
    ''' registered. The order list is only created by CampoValidacionAgregar.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        Dim iMinDim As Integer = -1

        'Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

        ' Moving the form, resizing it and the close box are all driven by these client-area mouse
        ' handlers.
        AddHandler MouseDown, AddressOf Me._MouseDown
        AddHandler MouseMove, AddressOf Me._MouseMove
        AddHandler MouseUp, AddressOf Me._MouseUp
        AddHandler Resize, AddressOf Me._Resize
        AddHandler FormClosing, AddressOf Me._FormClosing

        ' Each button forwards its KeyDown to _ButtonKeyDown, so Escape and F1–F12 still work
        ' while a button has focus.
        AddHandler Me.btnAceptar.KeyDown, AddressOf Me._ButtonKeyDown
        AddHandler Me.btnAceptar.OnButtonClicked, AddressOf Me._btnAceptarOnButtonClicked
        AddHandler Me.btnCerrar.KeyDown, AddressOf Me._ButtonKeyDown
        AddHandler Me.btnCerrar.OnButtonClicked, AddressOf Me._btnCerrarOnButtonClicked
        AddHandler Me.btnCancelar.KeyDown, AddressOf Me._ButtonKeyDown
        AddHandler Me.btnCancelar.OnButtonClicked, AddressOf Me._btnCancelarOnButtonClicked
        AddHandler Me.btnBuscar.KeyDown, AddressOf Me._ButtonKeyDown
        ' btnBuscar shares the accept handler, so search mode runs the same Validar, Aceptar and
        ' close sequence as btnAceptar.
        AddHandler Me.btnBuscar.OnButtonClicked, AddressOf Me._btnAceptarOnButtonClicked
        AddHandler Me.btnLimpiar.KeyDown, AddressOf Me._ButtonKeyDown
        AddHandler Me.btnLimpiar.OnButtonClicked, AddressOf Me._btnLimpiarOnButtonClicked
        AddHandler Me.btnOpcion1.KeyDown, AddressOf Me._ButtonKeyDown
        AddHandler Me.btnOpcion1.OnButtonClicked, AddressOf Me._btnOpcion1OnButtonClicked
        AddHandler Me.btnOpcion2.KeyDown, AddressOf Me._ButtonKeyDown
        AddHandler Me.btnOpcion2.OnButtonClicked, AddressOf Me._btnOpcion2OnButtonClicked
        AddHandler Me.btnOpcion3.KeyDown, AddressOf Me._ButtonKeyDown
        AddHandler Me.btnOpcion3.OnButtonClicked, AddressOf Me._btnOpcion3OnButtonClicked
        AddHandler Me.btnOpcion4.KeyDown, AddressOf Me._ButtonKeyDown
        AddHandler Me.btnOpcion4.OnButtonClicked, AddressOf Me._btnOpcion4OnButtonClicked

        ' Captions come from SoporteDeIdiomas by numeric text id. The option buttons get no
        ' caption here; SetButtonOpcion*Visible gives them images and tooltips instead.
        btnAceptar.ButtonText = SoporteDeIdiomas.TomarTexto(3000)
        btnCancelar.ButtonText = SoporteDeIdiomas.TomarTexto(3001)
        btnCerrar.ButtonText = SoporteDeIdiomas.TomarTexto(3002)
        btnBuscar.ButtonText = SoporteDeIdiomas.TomarTexto(3006)
        btnLimpiar.ButtonText = SoporteDeIdiomas.TomarTexto(3007)

        ' ResizeRedraw plus double buffering repaints the whole form on every resize without
        ' flicker, which matches OnPaint handing the painter the full client rectangle.
        SetStyle(ControlStyles.ResizeRedraw, True)
        DoubleBuffered = True

        ' Cancel is the default result, so any close other than a successful accept or
        ' CerrarPantalla with its OK flag reports Cancel.
        _resultadoDePantalla = enResultadoDePantalla.Cancel
        _dicCampoValidacion = New Dictionary(Of String, CampoValidacionBase)

        ' Button height is 11 pixels plus the schema's field-to-title distance. For example, a
        ' distance of 9 gives 20-pixel text buttons and 22x22 option buttons.
        iMinDim = 11 + SchemaFuente.CampoDistanciaATitulo

        btnCerrar.FixedSize = New Size(btnCerrar.Width, iMinDim)
        btnCerrar.ButtonFont = SchemaFuente.FuenteCamposContenido

        btnCancelar.FixedSize = New Size(btnCancelar.Width, iMinDim)
        btnCancelar.ButtonFont = SchemaFuente.FuenteCamposContenido

        btnAceptar.FixedSize = New Size(btnAceptar.Width, iMinDim)
        btnAceptar.ButtonFont = SchemaFuente.FuenteCamposContenido

        btnBuscar.FixedSize = New Size(btnBuscar.Width, iMinDim)
        btnBuscar.ButtonFont = SchemaFuente.FuenteCamposContenido

        btnLimpiar.FixedSize = New Size(btnLimpiar.Width, iMinDim)
        btnLimpiar.ButtonFont = SchemaFuente.FuenteCamposContenido
        ' Option buttons are square and two pixels taller than the text buttons, which
        ' LlevarDimenciones compensates for when aligning the row.
        btnOpcion1.FixedSize = New Size(iMinDim + 2, iMinDim + 2)
        btnOpcion2.FixedSize = New Size(iMinDim + 2, iMinDim + 2)
        btnOpcion3.FixedSize = New Size(iMinDim + 2, iMinDim + 2)
        btnOpcion4.FixedSize = New Size(iMinDim + 2, iMinDim + 2)

    End Sub
#End Region
#Region " Eventos del Form"
    ''' <summary>
    ''' Centres the form over its owner by hand, then derives button visibility from ModoPantalla,
    ''' so the mode and the option visibility flags must be set before the form loads. Example: an
    ''' owner with Left 100 and Width 800 and a 400-wide form gives Left = 100 + 200 = 300.
    ''' </summary>
    Private Sub frmBase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Owner IsNot Nothing Then
            'esta es la razon por dopor la que NO podemos usar a form.centertoparent
            Left = System.Convert.ToInt32(Owner.Left + (((Owner.Width - Width)) / 2))
            ' Convert.ToInt32 rounds the Double from / half to even. For example, Owner.Top 100
            ' with a one-pixel height difference gives 100.5, which becomes 100.
            Top = System.Convert.ToInt32(Owner.Top + (((Owner.Height - Height)) / 2))
        End If
        ' Visibility by mode: Nuevo and Changes show Aceptar and Cancelar, Busqueda shows Buscar,
        ' Limpiar and Cancelar, and Cerrar shows only Cerrar. Any other mode value shows none of
        ' these.
        btnAceptar.Visible = (_modoPantalla = enModoPantalla.Nuevo Or _modoPantalla = enModoPantalla.Changes)
        ' In Changes mode Aceptar stays disabled until the IsDirty setter sees a change or
        ' IgnorarIsDirty is on. In Nuevo mode the formula always enables it.
        btnAceptar.Enabled = (_bIsDirty Or _bIgnorarIsDirty Or (_modoPantalla = enModoPantalla.Nuevo))
        btnCancelar.Visible = (_modoPantalla = enModoPantalla.Nuevo Or _modoPantalla = enModoPantalla.Changes Or _modoPantalla = enModoPantalla.Busqueda)
        btnCerrar.Visible = (_modoPantalla = enModoPantalla.Cerrar)
        btnBuscar.Visible = (_modoPantalla = enModoPantalla.Busqueda)
        btnLimpiar.Visible = (_modoPantalla = enModoPantalla.Busqueda)
        btnOpcion1.Visible = _bButtonOpcion1Visible
        btnOpcion2.Visible = _bButtonOpcion2Visible
        btnOpcion3.Visible = _bButtonOpcion3Visible
        btnOpcion4.Visible = _bButtonOpcion4Visible

        BringToFront()
        Refresh()
    End Sub
#End Region

#Region " Propiedades Basicas "
    ''' <summary>
    ''' Painter for header, close box and background. While it is Nothing, OnPaint draws nothing
    ''' extra and the header setters only cache their values.
    ''' </summary>
    Private _pantallaBackgroundPaint As IPantallaBackgroundPaint = Nothing
    Private _strHeader As String = String.Empty
    Private _imgHeader As Image = Nothing
    Private _bPermiteCambiarTamano As Boolean = True
    Private _bPermiteCerrar As Boolean = True
    Private _bEstaActualizadoLog As Boolean = False
    ''' <summary>
    ''' Nothing gives the enum its zero value. Load, the dirty logic and the change log read
    ''' whatever the derived form set through ModoPantalla.
    ''' </summary>
    Private _modoPantalla As IBackgroundSkinBase.enModoPantalla = Nothing
    ''' <summary>
    ''' Set by CerrarPantalla just before Close so that _FormClosing lets the resulting close
    ''' through without prompting again. It is never reset, so once a close has started
    ''' CerrarPantalla keeps returning True.
    ''' </summary>
    Private _bIsClosing As Boolean = False
    ''' <summary>
    ''' Cached dirty state, changed only by the IsDirty setter, which recomputes it from the
    ''' validators.
    ''' </summary>
    Private _bIsDirty As Boolean = False
    Private _bIsMoving As Boolean = False
    Private _bIsResizing As Boolean = False
    Private _bEsInitializado As Boolean = False
    ''' <summary>
    ''' Client-area point where a left-button drag started; the move handler offsets the form by the
    ''' pointer's distance from it.
    ''' </summary>
    Private _pLastKnownMouseMovePoint As Point = Nothing
    ''' <summary>
    ''' While True, the IsDirty setter leaves the dirty state, the header and the button enable
    ''' state untouched, and the enable formulas keep Aceptar and Buscar usable.
    ''' </summary>
    Private _bIgnorarIsDirty As Boolean = False
    Private _bEstaCargando As Boolean = False
    ''' <summary>
    ''' When True, the form counts as dirty whether or not any validator reports a change, and the
    ''' change log is written even with no changed field.
    ''' </summary>
    Private _bForceIsDirty As Boolean = False
    ''' <summary>
    ''' Option button visibility flags set by SetButtonOpcion*Visible. Load applies them to the
    ''' buttons, and LlevarDimenciones packs the visible ones from the left.
    ''' </summary>
    Private _bButtonOpcion1Visible As Boolean = False
    Private _bButtonOpcion2Visible As Boolean = False
    Private _bButtonOpcion3Visible As Boolean = False
    Private _bButtonOpcion4Visible As Boolean = False
    ''' <summary>
    ''' Overwritten with Cancel in the constructor.
    ''' </summary>
    Private _resultadoDePantalla As enResultadoDePantalla = enResultadoDePantalla.Nada

    ''' <summary>
    ''' Validators keyed by their target control's Name; a second validator for the same Name
    ''' replaces the first.
    ''' </summary>
    Private _dicCampoValidacion As Dictionary(Of String, CampoValidacionBase) = Nothing
    ''' <summary>
    ''' Control names in registration order, used to find the first field in error by index, which
    ''' the dictionary alone cannot give.
    ''' </summary>
    Private _lsCampoValidacion As List(Of String) = Nothing
    ''' <summary>
    ''' Index into _lsCampoValidacion of the first field in error, or -1 when there is none.
    ''' CampoValidacionSetErrorOnFirstItem focuses that field.
    ''' </summary>
    Private _iPrimoValidacionError As Integer = -1
    ''' <summary>
    ''' Setting this re-evaluates the dirty state at once. Forcing True marks the header and enables
    ''' Aceptar immediately, and setting False lets the validators decide again.
    ''' </summary>
    Protected Property ForceIsDirty() As Boolean
        Get
            Return _bForceIsDirty
        End Get
        Set(ByVal Value As Boolean)
            _bForceIsDirty = Value
            IsDirty = _bForceIsDirty
        End Set
    End Property
    ''' <summary>
    ''' Only the flag is stored; the header and buttons are not refreshed until the next IsDirty
    ''' assignment.
    ''' </summary>
    Protected Property IgnorarIsDirty() As Boolean
        Get
            Return _bIgnorarIsDirty
        End Get
        Set(ByVal Value As Boolean)
            'esto lo desactivamos para que solo desacivo la preguntita si asigno algo...
            _bIgnorarIsDirty = Value
        End Set
    End Property
    ''' <summary>
    ''' Gate for SetButtonOpcion*Visible. Until a derived form sets this True, those calls only
    ''' record flags and images and leave visibility to Load.
    ''' </summary>
    Protected Property EsInitializado() As Boolean
        Get
            Return _bEsInitializado
        End Get
        Set(ByVal Value As Boolean)
            _bEsInitializado = Value
        End Set
    End Property
    Protected Property EstaCargando() As Boolean
        Get
            Return _bEstaCargando
        End Get
        Set(ByVal Value As Boolean)
            _bEstaCargando = Value
        End Set
    End Property
    Protected ReadOnly Property EstaSucio() As Boolean
        Get
            Return _bIsDirty
        End Get
    End Property
    ''' <summary>
    ''' The assigned value is ignored: each assignment recomputes dirtiness as True under
    ''' ForceIsDirty, otherwise from whether any validator reports a change. Only a real change
    ''' updates the header asterisk and the Aceptar and Buscar enable state. OnDirty runs on every
    ''' assignment, even when IgnorarIsDirty suppresses the rest.
    ''' </summary>
    Private WriteOnly Property IsDirty() As Boolean
        Set(ByVal Value As Boolean)
            Dim bIsDirtyActual As Boolean = False

            If Not _bIgnorarIsDirty Then

                If _bForceIsDirty Then
                    bIsDirtyActual = True
                Else
                    bIsDirtyActual = CampoValidacionTieneCambiar()
                End If

                If bIsDirtyActual <> _bIsDirty Then
                    ' The asterisk is added to the stored Header rather than to the painter's
                    ' text, so it never doubles. For example, "Datos" becomes "Datos*" and returns
                    ' to "Datos" once the changes are undone.
                    If bIsDirtyActual And Not _pantallaBackgroundPaint.Header.EndsWith("*") Then
                        _pantallaBackgroundPaint.Header = Header & "*"
                        Invalidate()
                    ElseIf Not bIsDirtyActual And _pantallaBackgroundPaint.Header.EndsWith("*") Then
                        _pantallaBackgroundPaint.Header = Header
                        Invalidate()
                    End If
                    _bIsDirty = bIsDirtyActual
                    btnAceptar.Enabled = (_bIsDirty Or _bIgnorarIsDirty Or (_modoPantalla = enModoPantalla.Nuevo))
                    ' Buscar is enabled only while dirty or ignoring dirtiness; unlike Aceptar,
                    ' Nuevo mode does not enable it.
                    btnBuscar.Enabled = (_bIsDirty Or _bIgnorarIsDirty)
                End If

            End If
            OnDirty()
        End Set
    End Property
    ''' <summary>
    ''' Plain storage. The mode drives button visibility at Load, the discard prompt, the Insert or
    ''' Update change-log action and the old-to-new change-log format.
    ''' </summary>
    Protected Property ModoPantalla() As IBackgroundSkinBase.enModoPantalla
        Get
            Return _modoPantalla
        End Get
        Set(ByVal Value As IBackgroundSkinBase.enModoPantalla)
            _modoPantalla = Value
        End Set
    End Property
    ''' <summary>
    ''' Assigning a painter copies the cached header text, image, resize and close permissions into
    ''' it, so those properties may be set before or after the painter is attached.
    ''' </summary>
    Protected Property PantallaBackgroundPaint() As IPantallaBackgroundPaint
        Get
            Return _pantallaBackgroundPaint
        End Get
        Set(ByVal Value As IPantallaBackgroundPaint)
            _pantallaBackgroundPaint = Value
            If _pantallaBackgroundPaint IsNot Nothing Then
                _pantallaBackgroundPaint.Header = _strHeader
                _pantallaBackgroundPaint.HeaderImage = _imgHeader
                _pantallaBackgroundPaint.PermiteCambiarTamano = _bPermiteCambiarTamano
                _pantallaBackgroundPaint.PermiteCerrar = _bPermiteCerrar
                Invalidate()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Also sets the form's Text and, when a painter is attached, passes the header to it and
    ''' repaints.
    ''' </summary>
    Public Property Header() As String
        Get
            Return _strHeader
        End Get
        Set(ByVal Value As String)
            _strHeader = Value
            MyBase.Text = Value
            If _pantallaBackgroundPaint IsNot Nothing Then
                _pantallaBackgroundPaint.Header = Value
                Invalidate()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Cached for the painter; it is pushed when the painter is attached or immediately if one
    ''' already is.
    ''' </summary>
    Public Property HeaderImage() As Image
        Get
            Return _imgHeader
        End Get
        Set(ByVal Value As Image)
            _imgHeader = Value
            If _pantallaBackgroundPaint IsNot Nothing Then
                _pantallaBackgroundPaint.HeaderImage = Value
                Invalidate()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Also gates the resize grip: IsInCambiarTamano returns False while this is False.
    ''' </summary>
    Public Property PermiteCambiarTamano() As Boolean
        Get
            Return _bPermiteCambiarTamano
        End Get
        Set(ByVal Value As Boolean)
            _bPermiteCambiarTamano = Value
            If _pantallaBackgroundPaint IsNot Nothing Then
                _pantallaBackgroundPaint.PermiteCambiarTamano = Value
                Invalidate()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Also gates the close box: IsInCerrarArea returns False while this is False.
    ''' </summary>
    Public Property PermiteCerrar() As Boolean
        Get
            Return _bPermiteCerrar
        End Get
        Set(ByVal Value As Boolean)
            _bPermiteCerrar = Value
            If _pantallaBackgroundPaint IsNot Nothing Then
                _pantallaBackgroundPaint.PermiteCerrar = Value
                Invalidate()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Set by CampoValidacionManejarChangeLog, which makes it True only after a change-log entry
    ''' was written successfully.
    ''' </summary>
    Public Property EstaActualizadoLog() As Boolean
        Get
            Return _bEstaActualizadoLog
        End Get
        Set(ByVal Value As Boolean)
            _bEstaActualizadoLog = Value
        End Set
    End Property

#End Region
#Region " Events Basicos del form"
    ''' <summary>
    ''' Reapplies the schema background colour before each background paint, so any other BackColor
    ''' assignment is replaced on the next paint.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        If Me.BackColor <> ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaInternal Then
            Me.BackColor = ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaInternal
        End If
        MyBase.OnPaintBackground(e)
    End Sub
    ''' <summary>
    ''' Delegates all drawing to the painter with the full client rectangle, whatever part was
    ''' invalidated. A clip with zero width and zero height skips painting, while a clip with either
    ''' dimension positive paints.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim r As Rectangle = Nothing
        r = e.ClipRectangle
        If ((r.Width > 0) Or (e.ClipRectangle.Height > 0)) Then
            If _pantallaBackgroundPaint IsNot Nothing Then
                _pantallaBackgroundPaint.OnPantallaBackgroundPaint(e.Graphics, ClientRectangle)
            End If
        End If
    End Sub
    Private Sub _Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        LlevarDimenciones()
    End Sub
    ''' <summary>
    ''' Only unmodified keys count: Escape closes through the discard prompt, and F1–F12 are matched
    ''' against the option buttons' shortcut keys. Combinations with Shift, Ctrl or Alt are ignored.
    ''' </summary>
    Private Sub _ButtonKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.Modifiers = Keys.None Then
            If e.KeyCode = Keys.Escape Then
                CerrarPantalla(False)
            End If

            Select Case e.KeyCode
                Case Keys.F1, Keys.F2, Keys.F3, Keys.F4, Keys.F5, Keys.F6, Keys.F7, Keys.F8, Keys.F9, Keys.F10, Keys.F11, Keys.F12
                    _OnFunctionKeyDown(e.KeyCode)
                Case Else
                    'nada
            End Select
        Else
            'sin key
        End If
    End Sub

    ''' <summary>
    ''' Intercepts closes not started by CerrarPantalla. A user close, such as Alt+F4 or the system
    ''' menu, goes through the discard prompt and is cancelled on No. Other reasons, such as
    ''' shutdown or the owner closing, force the close. When CerrarPantalla itself calls Close,
    ''' _bIsClosing is already True and the close passes straight through.
    ''' </summary>
    Private Sub _FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        If Not _bIsClosing Then
            Select Case e.CloseReason
                Case CloseReason.UserClosing
                    ' e.Cancel is the inverse of whether CerrarPantalla decided to close.
                    e.Cancel = Not CerrarPantalla(False)
                Case Else
                    e.Cancel = Not CerrarPantalla(True)
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Cerrar forces the close without asking, and the form's result stays as it was.
    ''' </summary>
    Private Sub _btnCerrarOnButtonClicked(ByVal sender As Global.MimeNix.GTBoton)
        CerrarPantalla(True)
    End Sub
    ''' <summary>
    ''' Cancelar asks before discarding changes, and ResultadoDePantalla stays Cancel.
    ''' </summary>
    Private Sub _btnCancelarOnButtonClicked(ByVal sender As Global.MimeNix.GTBoton)
        CerrarPantalla(False)
    End Sub
    Private Sub _btnAceptarOnButtonClicked(ByVal sender As Global.MimeNix.GTBoton)
        HandleAceptar()
    End Sub
    ''' <summary>
    ''' After the derived form clears its fields, focus moves to the next tab stop after
    ''' btnCancelar, wrapping and including nested controls, unless btnLimpiar itself holds focus.
    ''' </summary>
    Private Sub _btnLimpiarOnButtonClicked(ByVal sender As Global.MimeNix.GTBoton)
        Limpiar()
        If Not btnLimpiar.Focused Then
            Me.SelectNextControl(btnCancelar, True, True, True, True)
        End If
    End Sub

    ''' <summary>
    ''' Option buttons pass their number, 1 to 4, to the OpcionSelected hook; function-key shortcuts
    ''' pass the same numbers.
    ''' </summary>
    Private Sub _btnOpcion1OnButtonClicked(ByVal sender As Global.MimeNix.GTBoton)
        OpcionSelected(1)
    End Sub
    Private Sub _btnOpcion2OnButtonClicked(ByVal sender As Global.MimeNix.GTBoton)
        OpcionSelected(2)
    End Sub
    Private Sub _btnOpcion3OnButtonClicked(ByVal sender As Global.MimeNix.GTBoton)
        OpcionSelected(3)
    End Sub
    Private Sub _btnOpcion4OnButtonClicked(ByVal sender As Global.MimeNix.GTBoton)
        OpcionSelected(4)
    End Sub
#End Region

    ''' <summary>
    ''' Places the buttons from the current client size with a 16-pixel margin: text buttons are
    ''' anchored bottom-right and option buttons bottom-left. It runs on every Resize and, once
    ''' initialised, after an option button's visibility changes.
    ''' </summary>
    Private Sub LlevarDimenciones()
        Dim iMargen As Integer = -1
        Dim iDistanciaHastaContanidoPosible As Integer = -1

        iDistanciaHastaContanidoPosible = SchemaFuente.CampoIncrementoVerticalConCabecera - SchemaFuente.CampoTamano - 10

        iMargen = 16

        ' Cerrar and Cancelar share one slot 32 pixels in from the right and bottom edges; Load
        ' never shows both. Example: a 600x400 client with an 80x20 button gives Left 488 (600 −
        ' 112) and Top 348 (400 − 52).
        btnCerrar.Left = Me.ClientRectangle.Width - (iMargen * 2 + btnCerrar.Width)
        btnCerrar.Top = Me.ClientRectangle.Height - (btnCerrar.Height + iMargen * 2)
        btnCancelar.Left = Me.ClientRectangle.Width - (iMargen * 2 + btnCancelar.Width)
        btnCancelar.Top = Me.ClientRectangle.Height - (btnCancelar.Height + iMargen * 2)
        ' Aceptar and Buscar share the slot left of Cancelar, offset by Cancelar's width plus 16
        ' (488 − 96 = 392 in the example), and Load never shows both. Limpiar sits a further 32
        ' pixels plus Buscar's width to the left.
        btnAceptar.Left = btnCancelar.Left - (iMargen + btnCancelar.Width)
        btnAceptar.Top = Me.ClientRectangle.Height - (btnAceptar.Height + iMargen * 2)
        btnBuscar.Left = btnCancelar.Left - (iMargen + btnCancelar.Width)
        btnBuscar.Top = Me.ClientRectangle.Height - (btnBuscar.Height + iMargen * 2)
        btnLimpiar.Left = btnBuscar.Left - (iMargen * 2 + btnBuscar.Width)
        btnLimpiar.Top = Me.ClientRectangle.Height - (btnLimpiar.Height + iMargen * 2)

        ' Option buttons are two pixels taller, so starting one pixel higher centres them on the
        ' text buttons' row.
        btnOpcion1.Top = btnCerrar.Top - 1
        btnOpcion2.Top = btnCerrar.Top - 1
        btnOpcion3.Top = btnCerrar.Top - 1
        btnOpcion4.Top = btnCerrar.Top - 1

        ' Visible option buttons are packed left to right with 8-pixel gaps, and hidden ones are
        ' skipped by spelling out every visibility combination. The first visible button sits at
        ' 32, the second at 40 plus the first's width, the third at 48 plus two widths and the
        ' fourth at 56 plus three. With 22-pixel buttons all visible this gives 32, 62, 92 and
        ' 122. Hidden buttons keep their previous Left.
        If _bButtonOpcion1Visible Then
            btnOpcion1.Left = iMargen * 2
            If _bButtonOpcion2Visible Then
                ' 16 × 2.5 is the Double 40, so Convert.ToInt32 returns it exactly, without
                ' rounding.
                btnOpcion2.Left = Convert.ToInt32(iMargen * 2.5 + btnOpcion1.Width)
                If _bButtonOpcion3Visible Then
                    btnOpcion3.Left = (iMargen * 3) + btnOpcion1.Width + btnOpcion2.Width
                    If _bButtonOpcion4Visible Then
                        btnOpcion4.Left = Convert.ToInt32((iMargen * 3.5) + btnOpcion1.Width + btnOpcion2.Width + btnOpcion3.Width)
                    End If
                Else
                    If _bButtonOpcion4Visible Then
                        btnOpcion4.Left = (iMargen * 3) + btnOpcion1.Width + btnOpcion2.Width
                    End If
                End If
            Else
                If _bButtonOpcion3Visible Then
                    btnOpcion3.Left = Convert.ToInt32((iMargen * 2.5) + btnOpcion1.Width)
                    If _bButtonOpcion4Visible Then
                        btnOpcion4.Left = (iMargen * 3) + btnOpcion1.Width + btnOpcion3.Width
                    End If
                Else
                    If _bButtonOpcion4Visible Then
                        btnOpcion4.Left = Convert.ToInt32((iMargen * 2.5) + btnOpcion1.Width)
                    End If
                End If
            End If
        Else
            If _bButtonOpcion2Visible Then
                btnOpcion2.Left = iMargen * 2
                If _bButtonOpcion3Visible Then
                    btnOpcion3.Left = Convert.ToInt32((iMargen * 2.5) + btnOpcion2.Width)
                    If _bButtonOpcion4Visible Then
                        btnOpcion4.Left = (iMargen * 3) + btnOpcion2.Width + btnOpcion3.Width
                    End If
                Else
                    If _bButtonOpcion4Visible Then
                        btnOpcion4.Left = Convert.ToInt32((iMargen * 2.5) + btnOpcion2.Width)
                    End If
                End If
            Else
                If _bButtonOpcion3Visible Then
                    btnOpcion3.Left = iMargen * 2
                    If _bButtonOpcion4Visible Then
                        btnOpcion4.Left = Convert.ToInt32((iMargen * 2.5) + btnOpcion3.Width)
                    End If
                Else
                    If _bButtonOpcion4Visible Then
                        btnOpcion4.Left = iMargen * 2
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Only a plain left press starts anything, because e.Button must equal itself masked with
    ''' Left. A press in the close box is left to _MouseUp. A press in the bottom-right grip starts
    ''' resizing, and a press anywhere else starts moving the form.
    ''' </summary>
    Private Sub _MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If Not e.Button = (e.Button And System.Windows.Forms.MouseButtons.Left) Then
            'nada
        ElseIf IsInCerrarArea(e.Location) Then
            'cerrar pantalla  _FormClosing manejaa esto
        Else
            _pLastKnownMouseMovePoint = e.Location
            If IsInCambiarTamano(e.Location) Then
                'resizing
                _bIsResizing = True
            Else
                'moving
                _bIsMoving = True
                Cursor = Cursors.SizeAll
            End If
        End If
    End Sub
    ''' <summary>
    ''' While resizing, the form takes the pointer's client coordinates as its width and height, so
    ''' the bottom-right corner follows the pointer. While moving, the form shifts by the pointer's
    ''' offset from the press point; the pointer then sits at that offset again, so the anchor needs
    ''' no update. Otherwise only the cursor shape changes to show the close box or the grip.
    ''' </summary>
    Private Sub _MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If _bIsResizing Then
            Width = e.Location.X
            Height = e.Location.Y
        ElseIf _bIsMoving Then
            Left = Left + (e.Location.X - _pLastKnownMouseMovePoint.X)
            Top = Top + (e.Location.Y - _pLastKnownMouseMovePoint.Y)
        ElseIf IsInCerrarArea(e.Location) Then
            Me.Cursor = Cursors.Hand
        ElseIf IsInCambiarTamano(e.Location) Then
            Me.Cursor = Cursors.SizeNWSE
        Else
            Me.Cursor = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' Releasing inside the close box closes through the discard prompt. Any release ends a move or
    ''' resize and restores the default cursor.
    ''' </summary>
    Private Sub _MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If IsInCerrarArea(e.Location) Then
            CerrarPantalla(False)
        Else
            'nada
        End If
        _bIsResizing = False
        _bIsMoving = False
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' The close box is the painter-sized top-right rectangle inset by 2 pixels, covering X from
    ''' Width − (CerrarWidth − 2) to Width − 3 and Y from 3 to CerrarHeight − 2. For a 600-wide
    ''' client with a 30x24 box, that is X 572–597 and Y 3–22.
    ''' </summary>
    Private Function IsInCerrarArea(ByVal location As Point) As Boolean
        If (_bPermiteCerrar And location.X < ClientRectangle.Width - 2 And location.X >= ClientRectangle.Width - (_pantallaBackgroundPaint.CerrarWidth - 2) And location.Y > 2 And location.Y <= _pantallaBackgroundPaint.CerrarHeight - 2) Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' The grip is the triangle where (Width − X) + (Height − Y) ≤ 25. On a 600x400 client, (590,
    ''' 390) gives 10 + 10 = 20 and is inside, while (580, 390) gives 30 and is outside.
    ''' </summary>
    Private Function IsInCambiarTamano(ByVal location As Point) As Boolean

        If location.X >= ClientRectangle.Width - 25 + ClientRectangle.Height - location.Y And _
            _bPermiteCambiarTamano Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Accept sequence shared by Aceptar, Buscar and Enter in a field: validate, run the Aceptar
    ''' hook when there is something to save, set ResultadoDePantalla and force the close. A failed
    ''' Validar or Aceptar, or any exception, leaves the form open. Finally restores the cursor on
    ''' every path, including the early exits.
    ''' </summary>
    Protected Sub HandleAceptar()

        Try
            Cursor = Cursors.WaitCursor
            Try
                ' Focusing Aceptar makes the field being edited lose focus, so its leave and
                ' validation events run before Validar reads the values; a focus failure is
                ' ignored.
                btnAceptar.Focus()
            Catch
            End Try
            Refresh()

            ' On failure, focus goes to the first registered field in error, as recorded by
            ' CampoValidacionValidarPrimerNivel or CampoValidacionSetError.
            If Not Validar() Then
                CampoValidacionSetErrorOnFirstItem()
                Exit Sub
            End If

            ' With nothing changed in Changes mode, Aceptar is skipped and the form just closes
            ' with Cancel.
            If (_bIsDirty Or _bIgnorarIsDirty Or (_modoPantalla = enModoPantalla.Nuevo)) Then
                If Not Aceptar() Then
                    Exit Sub
                End If
            End If
            ' The condition is read again after Aceptar, so if the hook clears the dirty state in
            ' Changes mode, for example through ClearIsDirty, the result becomes Cancel.
            If (_bIsDirty Or _bIgnorarIsDirty Or (_modoPantalla = enModoPantalla.Nuevo)) Then
                _resultadoDePantalla = enResultadoDePantalla.OK
            Else
                _resultadoDePantalla = enResultadoDePantalla.Cancel
            End If
            CerrarPantalla(True)
        Catch
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Returns whether the form is closing. The discard prompt appears only when the close is not
    ''' forced, the form is dirty and the mode is not Cerrar; No aborts, and any other answer
    ''' closes. Example: Escape on a dirty Changes form shows the prompt, while Escape on a clean
    ''' one closes at once.
    ''' </summary>
    Protected Function CerrarPantalla(ByVal bForceCerrar As Boolean, Optional bForceResultadoDePantellaOK As Boolean = False) As Boolean
        Dim datosPerdidoAbortarCerrar As Boolean = True

        If Not bForceCerrar And _bIsDirty And Not ModoPantalla = enModoPantalla.Cerrar Then
            Dim enResultado As enResultadoDePantalla = enResultadoDePantalla.Cancel
            enResultado = AyudaPantalla.MostrarMensajeModal(Me, Header, SoporteDeIdiomas.TomarTexto(16010), frmMsgBox.enMsgBoxTipo.Pregunta, frmMsgBox.enMsgBoxBotones.SiNo, "", "", "")
            If enResultado = enResultadoDePantalla.No Then
                datosPerdidoAbortarCerrar = False
            End If
        Else
            'nada...
        End If

        If datosPerdidoAbortarCerrar Then
            ' Lets a caller close with OK without going through HandleAceptar; otherwise the
            ' result already set, Cancel by default, stands.
            If bForceResultadoDePantellaOK Then _resultadoDePantalla = enResultadoDePantalla.OK
            _bIsClosing = True
            Close()
        End If

        Return _bIsClosing
    End Function
    ''' <summary>
    ''' Makes the current field values the new originals and resets the first-error index, then
    ''' recomputes dirtiness. The result is False unless ForceIsDirty is on; with IgnorarIsDirty on,
    ''' the flag is left as it was.
    ''' </summary>
    Protected Sub ClearIsDirty()
        ClearCampoValidacionEsCambiar()
        IsDirty = False
    End Sub
    ''' <summary>
    ''' Hook run after every IsDirty assignment, whether or not the state changed.
    ''' </summary>
    Protected Overridable Sub OnDirty()
    End Sub
    ''' <summary>
    ''' Hook for clearing the search fields, called from btnLimpiar.
    ''' </summary>
    Protected Overridable Sub Limpiar()
    End Sub
    ''' <summary>
    ''' Hook that receives 1 to 4 from an option button's click or its function-key shortcut.
    ''' </summary>
    Protected Overridable Sub OpcionSelected(ByVal iNroDeOpcion As Integer)
    End Sub
    ''' <summary>
    ''' Hook for saving, run by HandleAceptar only when there is something to accept; returning
    ''' False keeps the form open.
    ''' </summary>
    Protected Overridable Function Aceptar() As Boolean
        Return True
    End Function
    ''' <summary>
    ''' Hook run first by HandleAceptar. Returning False keeps the form open and focuses the first
    ''' field in error.
    ''' </summary>
    Protected Overridable Function Validar() As Boolean
        Return True
    End Function
    ''' <summary>
    ''' Stores the visibility flag and sets btnOpcion1's images, 3-pixel corner radius, shortcut and
    ''' tooltip. An image larger than the button minus 4 in either dimension is stretched to exactly
    ''' that size, ignoring aspect ratio: on a 22x22 button a 24x16 image becomes 18x18, while a
    ''' 16x16 one is used as is. Visibility and layout apply now only once EsInitializado is True.
    ''' </summary>
    Protected Sub SetButtonOpcion1Visible(ByVal bVisible As Boolean, ByVal imgButtonImage As Bitmap, ByVal imgButtonImageDisabled As Bitmap, ByVal strToolTipTexto As String, ByVal shortKey As Keys)
        Dim imgButtonImageDisabledResized As Bitmap = Nothing
        Dim imgButtonImageResized As Bitmap = Nothing

        _bButtonOpcion1Visible = bVisible

        If imgButtonImage IsNot Nothing Then
            If imgButtonImage.Width > btnOpcion1.Width - 4 Or imgButtonImage.Height > btnOpcion1.Height - 4 Then
                imgButtonImageResized = New Bitmap(imgButtonImage, btnOpcion1.Width - 4, btnOpcion1.Height - 4)
            Else
                imgButtonImageResized = imgButtonImage
            End If

        End If
        If imgButtonImageDisabled IsNot Nothing Then
            If imgButtonImageDisabled.Width > btnOpcion1.Width - 4 Or imgButtonImageDisabled.Height > btnOpcion1.Height - 4 Then
                imgButtonImageDisabledResized = New Bitmap(imgButtonImageDisabled, btnOpcion1.Width - 4, btnOpcion1.Height - 4)
            Else
                imgButtonImageDisabledResized = imgButtonImageDisabled
            End If
        End If

        btnOpcion1.OverrideButtonImage(imgButtonImageResized, imgButtonImageDisabledResized)
        btnOpcion1.OverrideRadius(3)
        btnOpcion1.ShortKey = shortKey

        ' With a shortcut, one trailing period is dropped and the key name is appended in
        ' parentheses, so "Imprimir." with F5 gives "Imprimir (F5)".
        If shortKey <> Keys.None Then
            If strToolTipTexto.Trim.EndsWith(".") Then
                ttBase.SetToolTip(btnOpcion1, strToolTipTexto.Trim.Substring(0, strToolTipTexto.Trim.Length - 1) & " (" & shortKey.ToString & ")")
            Else
                ttBase.SetToolTip(btnOpcion1, strToolTipTexto.Trim & " (" & shortKey.ToString & ")")
            End If
        Else
            ttBase.SetToolTip(btnOpcion1, strToolTipTexto.Trim)
        End If

        If EsInitializado Then
            btnOpcion1.Visible = _bButtonOpcion1Visible
            LlevarDimenciones()
        End If
    End Sub
    ''' <summary>
    ''' Same as SetButtonOpcion1Visible, for btnOpcion2, including fitting the images to the button
    ''' size minus 4.
    ''' </summary>
    Protected Sub SetButtonOpcion2Visible(ByVal bVisible As Boolean, ByVal imgButtonImage As Bitmap, ByVal imgButtonImageDisabled As Bitmap, ByVal strToolTipTexto As String, ByVal shortKey As Keys)
        Dim imgButtonImageDisabledResized As Bitmap = Nothing
        Dim imgButtonImageResized As Bitmap = Nothing

        _bButtonOpcion2Visible = bVisible

        If imgButtonImage IsNot Nothing Then
            If imgButtonImage.Width > btnOpcion2.Width - 4 Or imgButtonImage.Height > btnOpcion2.Height - 4 Then
                imgButtonImageResized = New Bitmap(imgButtonImage, btnOpcion2.Width - 4, btnOpcion2.Height - 4)
            Else
                imgButtonImageResized = imgButtonImage
            End If
        End If
        If imgButtonImageDisabled IsNot Nothing Then
            If imgButtonImageDisabled.Width > btnOpcion2.Width - 4 Or imgButtonImageDisabled.Height > btnOpcion2.Height - 4 Then
                imgButtonImageDisabledResized = New Bitmap(imgButtonImageDisabled, btnOpcion2.Width - 4, btnOpcion2.Height - 4)
            Else
                imgButtonImageDisabledResized = imgButtonImageDisabled
            End If
        End If

        btnOpcion2.OverrideButtonImage(imgButtonImageResized, imgButtonImageDisabledResized)
        btnOpcion2.OverrideRadius(3)
        btnOpcion2.ShortKey = shortKey

        If shortKey <> Keys.None Then
            If strToolTipTexto.Trim.EndsWith(".") Then
                ttBase.SetToolTip(btnOpcion2, strToolTipTexto.Trim.Substring(0, strToolTipTexto.Trim.Length - 1) & " (" & shortKey.ToString & ")")
            Else
                ttBase.SetToolTip(btnOpcion2, strToolTipTexto.Trim & " (" & shortKey.ToString & ")")
            End If
        Else
            ttBase.SetToolTip(btnOpcion2, strToolTipTexto.Trim)
        End If

        If EsInitializado Then
            btnOpcion2.Visible = _bButtonOpcion2Visible
            LlevarDimenciones()
        End If
    End Sub
    ''' <summary>
    ''' Unlike options 1 and 2, images are always rescaled by SchemaFuente.CabaceraIconoFactor
    ''' rather than fitted to the button: with a factor of 1.5, a 16x16 image becomes 24x24. The
    ''' tooltip, shortcut and deferred visibility work as in SetButtonOpcion1Visible.
    ''' </summary>
    Protected Sub SetButtonOpcion3Visible(ByVal bVisible As Boolean, ByVal imgButtonImage As Image, ByVal imgButtonImageDisabled As Image, ByVal strToolTipTexto As String, ByVal shortKey As Keys)
        Dim imgButtonImageDisabledResized As Bitmap = Nothing
        Dim imgButtonImageResized As Bitmap = Nothing

        _bButtonOpcion3Visible = bVisible

        If imgButtonImage IsNot Nothing Then
            imgButtonImageResized = New Bitmap(imgButtonImage, Convert.ToInt32(imgButtonImage.Width * SchemaFuente.CabaceraIconoFactor), Convert.ToInt32(imgButtonImage.Height * SchemaFuente.CabaceraIconoFactor))
        End If
        If imgButtonImageDisabled IsNot Nothing Then
            imgButtonImageDisabledResized = New Bitmap(imgButtonImageDisabled, Convert.ToInt32(imgButtonImageDisabled.Width * SchemaFuente.CabaceraIconoFactor), Convert.ToInt32(imgButtonImageDisabled.Height * SchemaFuente.CabaceraIconoFactor))
        End If

        btnOpcion3.OverrideButtonImage(imgButtonImageResized, imgButtonImageDisabledResized)
        btnOpcion3.OverrideRadius(3)
        btnOpcion3.ShortKey = shortKey

        If shortKey <> Keys.None Then
            If strToolTipTexto.Trim.EndsWith(".") Then
                ttBase.SetToolTip(btnOpcion3, strToolTipTexto.Trim.Substring(0, strToolTipTexto.Trim.Length - 1) & " (" & shortKey.ToString & ")")
            Else
                ttBase.SetToolTip(btnOpcion3, strToolTipTexto.Trim & " (" & shortKey.ToString & ")")
            End If
        Else
            ttBase.SetToolTip(btnOpcion3, strToolTipTexto.Trim)
        End If

        If EsInitializado Then
            btnOpcion3.Visible = _bButtonOpcion3Visible
            LlevarDimenciones()
        End If
    End Sub
    ''' <summary>
    ''' Same as SetButtonOpcion3Visible, for btnOpcion4, scaling images by the schema icon factor.
    ''' </summary>
    Protected Sub SetButtonOpcion4Visible(ByVal bVisible As Boolean, ByVal imgButtonImage As Image, ByVal imgButtonImageDisabled As Image, ByVal strToolTipTexto As String, ByVal shortKey As Keys)
        Dim imgButtonImageDisabledResized As Bitmap = Nothing
        Dim imgButtonImageResized As Bitmap = Nothing

        _bButtonOpcion4Visible = bVisible

        If imgButtonImage IsNot Nothing Then
            imgButtonImageResized = New Bitmap(imgButtonImage, Convert.ToInt32(imgButtonImage.Width * SchemaFuente.CabaceraIconoFactor), Convert.ToInt32(imgButtonImage.Height * SchemaFuente.CabaceraIconoFactor))
        End If
        If imgButtonImageDisabled IsNot Nothing Then
            imgButtonImageDisabledResized = New Bitmap(imgButtonImageDisabled, Convert.ToInt32(imgButtonImageDisabled.Width * SchemaFuente.CabaceraIconoFactor), Convert.ToInt32(imgButtonImageDisabled.Height * SchemaFuente.CabaceraIconoFactor))
        End If

        btnOpcion4.OverrideButtonImage(imgButtonImageResized, imgButtonImageDisabledResized)
        btnOpcion4.OverrideRadius(3)
        btnOpcion4.ShortKey = shortKey

        If shortKey <> Keys.None Then
            If strToolTipTexto.Trim.EndsWith(".") Then
                ttBase.SetToolTip(btnOpcion4, strToolTipTexto.Trim.Substring(0, strToolTipTexto.Trim.Length - 1) & " (" & shortKey.ToString & ")")
            Else
                ttBase.SetToolTip(btnOpcion4, strToolTipTexto.Trim & " (" & shortKey.ToString & ")")
            End If
        Else
            ttBase.SetToolTip(btnOpcion4, strToolTipTexto.Trim)
        End If
        If EsInitializado Then
            btnOpcion4.Visible = _bButtonOpcion4Visible
            LlevarDimenciones()
        End If
    End Sub
    ''' <summary>
    ''' Called by _ButtonKeyDown and by field validators for function keys. Cases are tried in order
    ''' 1 to 4; only the first whose ShortKey matches is considered, and it fires only if that
    ''' button is visible.
    ''' </summary>
    Protected Sub _OnFunctionKeyDown(ByVal key As Keys) Implements ICampoValidacion._OnFunctionKeyDown
        Select Case key
            Case btnOpcion1.ShortKey
                If btnOpcion1.Visible Then
                    OpcionSelected(1)
                End If
            Case btnOpcion2.ShortKey
                If btnOpcion2.Visible Then
                    OpcionSelected(2)
                End If
            Case btnOpcion3.ShortKey
                If btnOpcion3.Visible Then
                    OpcionSelected(3)
                End If
            Case btnOpcion4.ShortKey
                If btnOpcion4.Visible Then
                    OpcionSelected(4)
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Validator callback when its field changes. IsDirty ignores the True and recomputes from all
    ''' validators, so the mark reflects whether any field currently reports a change.
    ''' </summary>
    Protected Sub _OnDirty() Implements ICampoValidacion._OnDirty
        IsDirty = True
    End Sub
    ''' <summary>
    ''' Enter in a field runs the full accept sequence.
    ''' </summary>
    Protected Sub _OnEnter() Implements ICampoValidacion._OnEnter

        HandleAceptar()
    End Sub
    ''' <summary>
    ''' Escape in a field closes through the discard prompt.
    ''' </summary>
    Protected Sub _OnEscape() Implements ICampoValidacion._OnEscape
        CerrarPantalla(False)
    End Sub

#Region "Validaciones Basicas: ICampoValidacion y Pantalla en si"

    ''' <summary>
    ''' Cancel by default. It becomes OK only after a HandleAceptar that had something to accept, or
    ''' after CerrarPantalla with its OK flag.
    ''' </summary>
    Public ReadOnly Property ResultadoDePantalla() As enResultadoDePantalla Implements IPantallaStandard.ResultadoDePantalla
        Get
            Return _resultadoDePantalla
        End Get
    End Property
    ''' <summary>
    ''' Walks the validators in registration order and has each changed one adopt its new value as
    ''' the original. It also resets the first-error index to 0.
    ''' </summary>
    Private Sub ClearCampoValidacionEsCambiar()

        Dim campoValidacion As CampoValidacionBase = Nothing
        Dim strIDItem As String = String.Empty

        _iPrimoValidacionError = 0

        If _dicCampoValidacion IsNot Nothing And _lsCampoValidacion IsNot Nothing Then
            For Each strIDItem In _lsCampoValidacion
                campoValidacion = _dicCampoValidacion(strIDItem)
                If campoValidacion.EsCampoCambiar Then
                    campoValidacion.ValorNuevoEsValorOriginal()
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' Registers a validator under its target control's Name and ignores Nothing. A repeated Name
    ''' replaces the stored validator and clears its error text but keeps its first position in the
    ''' order list, so the focus order for errors stays as first registered. bManejarChangeLog
    ''' decides whether the field appears in change-log text.
    ''' </summary>
    Protected Sub CampoValidacionAgregar(ByVal campoValidacion As CampoValidacionBase, Optional ByVal bManejarChangeLog As Boolean = True)
        If campoValidacion Is Nothing Then
            Exit Sub
        End If

        campoValidacion.ManejarChangeLog = bManejarChangeLog

        If _dicCampoValidacion Is Nothing Then
            _dicCampoValidacion = New Dictionary(Of String, CampoValidacionBase)
        End If

        If _lsCampoValidacion Is Nothing Then
            _lsCampoValidacion = New List(Of String)
        End If

        If _dicCampoValidacion.ContainsKey(campoValidacion.TargetControl.Name) Then
            _dicCampoValidacion(campoValidacion.TargetControl.Name) = campoValidacion
            campoValidacion.SetError(String.Empty)
        Else
            _dicCampoValidacion.Add(campoValidacion.TargetControl.Name, campoValidacion)
            _lsCampoValidacion.Add(campoValidacion.TargetControl.Name)
        End If

    End Sub
    ''' <summary>
    ''' This and the following setters change one property of a registered validator and do nothing
    ''' when the control's Name is not registered.
    ''' </summary>
    Protected Sub CampoValidacionEsRequeridoLlevar(ByVal ctrlTarget As Control, ByVal bEsRequiredo As Boolean)
        If _dicCampoValidacion.ContainsKey(ctrlTarget.Name) Then
            _dicCampoValidacion(ctrlTarget.Name).IsRequired = bEsRequiredo
        End If

    End Sub
    Protected Sub CampoValidacionManejarChangeLogLlevar(ByVal ctrlTarget As Control, ByVal bManejarChangeLog As Boolean)
        If _dicCampoValidacion.ContainsKey(ctrlTarget.Name) Then
            _dicCampoValidacion(ctrlTarget.Name).ManejarChangeLog = bManejarChangeLog
        End If

    End Sub
    Protected Sub CampoValidacionMinLengthLlevar(ByVal ctrlTarget As Control, ByVal iMinLenght As Integer)
        If _dicCampoValidacion.ContainsKey(ctrlTarget.Name) Then
            _dicCampoValidacion(ctrlTarget.Name).MinLength = iMinLenght
        End If

    End Sub
    Protected Sub CampoValidacionMaxLengthLlevar(ByVal ctrlTarget As Control, ByVal iMaxLenght As Integer)
        If _dicCampoValidacion.ContainsKey(ctrlTarget.Name) Then
            _dicCampoValidacion(ctrlTarget.Name).MaxLength = iMaxLenght
        End If

    End Sub
    Protected Sub CampoValidacionValidacionTipoLlevar(ByVal ctrlTarget As Control, ByVal validacionTipo As CampoValidacionBase.enValidacionTipo)
        If _dicCampoValidacion.ContainsKey(ctrlTarget.Name) Then
            _dicCampoValidacion(ctrlTarget.Name).ValidacionTipo = validacionTipo
        End If
    End Sub
    ''' <summary>
    ''' A negative text id or a non-empty explicit name stores that name as given; otherwise the
    ''' name is looked up through SoporteDeIdiomas. Change-log text uses the id placeholder whenever
    ''' the id is 0 or more and uses the stored name only for negative ids.
    ''' </summary>
    Protected Sub CampoValidacionNombreLlevar(ByVal ctrlTarget As Control, ByVal iIDIdiomaCampoNombre As Integer, Optional strCampoNombre As String = "")
        If _dicCampoValidacion.ContainsKey(ctrlTarget.Name) Then
            _dicCampoValidacion(ctrlTarget.Name).IdiomaCampoNombre = iIDIdiomaCampoNombre
            If iIDIdiomaCampoNombre < 0 Or strCampoNombre.Length > 0 Then
                _dicCampoValidacion(ctrlTarget.Name).CampoNombre = strCampoNombre
            Else
                _dicCampoValidacion(ctrlTarget.Name).CampoNombre = SoporteDeIdiomas.TomarTexto(iIDIdiomaCampoNombre)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Focuses the field at the recorded index; -1 means no error and does nothing, and any
    ''' exception from the lookup is swallowed.
    ''' </summary>
    Private Sub CampoValidacionSetErrorOnFirstItem()
        If _iPrimoValidacionError >= 0 Then
            Try
                _dicCampoValidacion(_lsCampoValidacion(_iPrimoValidacionError)).SetFocus()
            Catch
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Shows the error on the registered field with the same Name and keeps the lowest index among
    ''' fields in error. With index 3 recorded, an error at index 1 moves it to 1, while one at
    ''' index 5 leaves 3. Unregistered names change nothing, and exceptions are swallowed.
    ''' </summary>
    Protected Sub CampoValidacionSetError(ByVal ctrlTarget As Control, ByVal strError As String)
        Dim iCount As Integer = -1
        Dim strIndexCampoTarget As String = String.Empty
        Dim campoValidacion As CampoValidacionBase = Nothing

        Try
            For iCount = 0 To _lsCampoValidacion.Count - 1
                campoValidacion = _dicCampoValidacion(_lsCampoValidacion(iCount))
                If campoValidacion.TargetControl.Name = ctrlTarget.Name Then
                    campoValidacion.SetError(strError)
                    If iCount < _iPrimoValidacionError Or _iPrimoValidacionError < 0 Then
                        _iPrimoValidacionError = iCount
                    End If
                    Exit Sub
                End If
            Next
        Catch
        End Try

    End Sub
    ''' <summary>
    ''' Clears the field's error. The recorded first index resets to -1 only when it pointed at this
    ''' field, so other fields still in error go unrecorded until one is set again.
    ''' </summary>
    Protected Sub CampoValidacionLimpiarError(ByVal ctrlTarget As Control)
        Dim iCount As Integer = -1
        Dim strIndexCampoTarget As String = String.Empty
        Dim campoValidacion As CampoValidacionBase = Nothing

        Try
            For iCount = 0 To _lsCampoValidacion.Count - 1
                campoValidacion = _dicCampoValidacion(_lsCampoValidacion(iCount))
                If campoValidacion.TargetControl.Name = ctrlTarget.Name Then
                    campoValidacion.SetError(String.Empty)
                    'para a ver mas rapidamente los errores:
                    If iCount = _iPrimoValidacionError Then
                        _iPrimoValidacionError = -1
                    End If
                    Exit Sub
                End If
            Next
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Unregistered controls count as passed: the missing key throws and the Catch returns True.
    ''' </summary>
    Protected Function CampoValidacionPassedValidacion(ByVal ctrlTarget As Control) As Boolean
        Dim bPrimoResultado As Boolean = True
        Try
            bPrimoResultado = _dicCampoValidacion(ctrlTarget.Name).PassedValidacion
        Catch
            bPrimoResultado = True
        End Try

        Return bPrimoResultado
    End Function

    ''' <summary>
    ''' Runs Validate on every registered field in order, since And does not short-circuit, so later
    ''' fields still show their own errors after an earlier failure. It counts the fields passed
    ''' before the first failure to get that failure's index. Example: A passes, B fails and C
    ''' passes gives index 1 (B). All passing, or nothing registered, gives True and -1.
    ''' </summary>
    Protected Function CampoValidacionValidarPrimerNivel() As Boolean
        Dim bPrimoResultado As Boolean = True
        Dim campoValidacion As CampoValidacionBase = Nothing
        Dim strIDItem As String = String.Empty

        _iPrimoValidacionError = 0

        If _dicCampoValidacion IsNot Nothing And _lsCampoValidacion IsNot Nothing Then
            For Each strIDItem In _lsCampoValidacion
                campoValidacion = _dicCampoValidacion(strIDItem)

                bPrimoResultado = bPrimoResultado And campoValidacion.Validate

                If bPrimoResultado Then
                    _iPrimoValidacionError = _iPrimoValidacionError + 1
                End If
            Next
        End If
        If bPrimoResultado Then
            _iPrimoValidacionError = -1
        End If

        Return bPrimoResultado
    End Function
    ''' <summary>
    ''' Default property, so derived forms can write Me(control) to ask whether that field changed;
    ''' unregistered controls give False.
    ''' </summary>
    Default Protected ReadOnly Property CampoValidacionEsCambiar(ByVal ctrlTarget As Control) As Boolean
        Get
            Dim bEsCambiar As Boolean = False
            If _dicCampoValidacion.ContainsKey(ctrlTarget.Name) Then
                bEsCambiar = _dicCampoValidacion(ctrlTarget.Name).EsCampoCambiar
            End If
            Return bEsCambiar
        End Get
    End Property
    ''' <summary>
    ''' Original value held by the field's validator, or Nothing for unregistered controls.
    ''' </summary>
    Protected ReadOnly Property CampoValidacionValorOriginal(ByVal ctrlTarget As Control) As Object
        Get
            Dim objValorOriginal As Object = Nothing
            If _dicCampoValidacion.ContainsKey(ctrlTarget.Name) Then
                objValorOriginal = _dicCampoValidacion(ctrlTarget.Name).ValorOriginal
            End If
            Return objValorOriginal
        End Get
    End Property
    ''' <summary>
    ''' True as soon as any validator reports a change; order does not matter, so the dictionary
    ''' values are scanned directly.
    ''' </summary>
    Protected Function CampoValidacionTieneCambiar() As Boolean

        Dim bTieneCambiar As Boolean = False
        Dim campoValidacion As CampoValidacionBase = Nothing

        If _dicCampoValidacion IsNot Nothing Then
            For Each campoValidacion In _dicCampoValidacion.Values

                If campoValidacion.EsCampoCambiar Then
                    bTieneCambiar = True
                    Exit For
                Else
                    'nada
                End If
            Next
        End If

        Return bTieneCambiar
    End Function
#End Region

#Region "ChangeLog"
    ''' <summary>
    ''' Writes one change-log entry for iIDItem when the company setting for the area enables
    ''' logging and there is something to log: a changed field or ForceIsDirty. Unlisted areas never
    ''' log, and Articulo, CentroDeCosto, Producto and Icono always do. The entry is an Insert in
    ''' Nuevo mode and an Update otherwise, and EstaActualizadoLog records whether it was written. A
    ''' failure while building the text skips the log silently.
    ''' </summary>
    Protected Sub CampoValidacionManejarChangeLog(ByVal iIDEmpresa As Integer, ByVal iIDItem As Integer, ByVal changeLogArea As enDBChangeLogArea, Optional ByVal strRazon As String = "")
        Dim bManejarChangeLog As Boolean = False
        Dim strChangeLogNuevo As String = String.Empty
        Dim ep As EmpresaSeleccionada = Nothing

        Dim strMsjStackErrorInicial As String = String.Empty

        ep = AlroVio.SistemaPreferencias.EmpresaSeleccionada

        Try
            'saco si tengo que manejar change log:
            Select Case changeLogArea
                Case enDBChangeLogArea.Apunte
                    bManejarChangeLog = ep.ParametroLogsDeApuntes
                Case enDBChangeLogArea.Cliente, enDBChangeLogArea.Proveedor
                    bManejarChangeLog = ep.ParametroLogsDeClientesYProveedores
                Case enDBChangeLogArea.DiasNoLaborables
                    bManejarChangeLog = ep.ParametroLogsDeDiasNoLaborables
                Case enDBChangeLogArea.Tarea
                    bManejarChangeLog = ep.ParametroLogsDePlanificacion

                Case enDBChangeLogArea.Ubicacion, enDBChangeLogArea.UnidadDeMedida, enDBChangeLogArea.Operario, enDBChangeLogArea.Divisa, enDBChangeLogArea.Comision
                    bManejarChangeLog = ep.ParametroLogsDeCamposDeUsuario
                Case enDBChangeLogArea.Articulo, enDBChangeLogArea.CentroDeCosto, enDBChangeLogArea.Producto, enDBChangeLogArea.Icono
                    'nada - siempre hay log
                    bManejarChangeLog = True
            End Select

            If bManejarChangeLog Then
                bManejarChangeLog = CampoValidacionTieneCambiar() Or _bForceIsDirty
            End If

            If bManejarChangeLog Then
                ' A reason is joined to the details with ". " or a single space: "Precio ajustado"
                ' and "Precio ajustado." both become "Precio ajustado. " followed by the details.
                ' With a reason the text is never empty, so an entry is written even when no field
                ' detail was collected.
                If strRazon.Length > 0 Then
                    If Not strRazon.Trim.EndsWith(".") Then
                        strChangeLogNuevo = strRazon.Trim & ". " & CollectDetallesParaChangeLog()
                    Else
                        strChangeLogNuevo = strRazon.Trim & " " & CollectDetallesParaChangeLog()
                    End If
                Else
                    strChangeLogNuevo = CollectDetallesParaChangeLog()
                End If
                'saco si hay cambios, preguntandonos si tiene cambios el change log:
                bManejarChangeLog = strChangeLogNuevo.Length > 0
            End If

        Catch
            bManejarChangeLog = False
        End Try

        If bManejarChangeLog Then

            Try
                If _modoPantalla = enModoPantalla.Nuevo Then
                    SoporteChangeLog.AgregarChangeLog(iIDEmpresa, AlroVio.SistemaPreferencias.UsuarioConectado.Usuario.Idusuario, iIDItem, changeLogArea, enDBChangeLogAccionTipo.Insert, strChangeLogNuevo, Nothing)
                Else
                    SoporteChangeLog.AgregarChangeLog(iIDEmpresa, AlroVio.SistemaPreferencias.UsuarioConectado.Usuario.Idusuario, iIDItem, changeLogArea, enDBChangeLogAccionTipo.Update, strChangeLogNuevo, Nothing)
                End If

                _bEstaActualizadoLog = True
            Catch ex As Exception
                ' A write failure shows the innermost exception's text after two line breaks,
                ' passed as the argument of text id 16026. The entry is not retried, and
                ' EstaActualizadoLog ends False.
                strMsjStackErrorInicial = System.Environment.NewLine & System.Environment.NewLine & DALNENIAAyudaError.ObtenerUltimoInnerExptionMsj(ex)
                'mas que un mensaje de error quiero el log que molesto q no quede guardado!
                AyudaPantalla.MostrarMensajeModal(Me, Header, SoporteDeIdiomas.TomarTextoConArgs(16026, strMsjStackErrorInicial), frmMsgBox.enMsgBoxTipo.Error, frmMsgBox.enMsgBoxBotones.OK, "", "", "")
                _bEstaActualizadoLog = False
            End Try
        Else
            _bEstaActualizadoLog = False
        End If

    End Sub
    ''' <summary>
    ''' Joins with ", " a description of each validator that logs changes and either is in Nuevo
    ''' mode or has changed; calendar box types are skipped. Each control type has two formatters:
    ''' in Changes mode the Cambiar one writes old-&gt;new, otherwise only the new value is written.
    ''' Names given as text ids are written as "##**id**##" rather than looked up, so id 42 gives
    ''' "##**42**##".
    ''' </summary>
    Private Function CollectDetallesParaChangeLog() As String
        Dim sb As StringBuilder = Nothing
        Dim campoValidacion As CampoValidacionBase = Nothing
        Dim bFirstLoop As Boolean = True
        Dim bCampoValidacionManejarChangeLog As Boolean = False

        sb = New StringBuilder

        For Each campoValidacion In _dicCampoValidacion.Values

            If campoValidacion.ManejarChangeLog And (_modoPantalla = enModoPantalla.Nuevo Or campoValidacion.EsCampoCambiar) Then

                Select Case campoValidacion.CampoTipo
                    Case CampoValidacionBase.enCampoTipo.GTCalendarioBox, CampoValidacionBase.enCampoTipo.GTCalendarioBoxExtendido
                        bCampoValidacionManejarChangeLog = False
                    Case Else
                        bCampoValidacionManejarChangeLog = True
                End Select

                ' The separator is added only when the field will contribute, so skipped calendar
                ' fields leave no empty entry.
                If bCampoValidacionManejarChangeLog Then

                    If Not bFirstLoop Then
                        sb.Append(", ")
                    Else
                        bFirstLoop = False
                    End If

                    Select Case campoValidacion.CampoTipo

                        Case CampoValidacionBase.enCampoTipo.GTComboBoxCheck, CampoValidacionBase.enCampoTipo.GTComboBoxCheckBinario
                            If _modoPantalla = enModoPantalla.Changes Then
                                sb.Append(CollectDetallesParaChangeLogListBoxCheckCambiar(campoValidacion))
                            Else
                                sb.Append(CollectDetallesParaChangeLogListBoxCheck(campoValidacion))
                            End If
                        Case CampoValidacionBase.enCampoTipo.GTComboBoxDropDownList
                            If _modoPantalla = enModoPantalla.Changes Then
                                sb.Append(CollectDetallesParaChangeLogComboBoxDropDownListCambiar(campoValidacion))
                            Else
                                sb.Append(CollectDetallesParaChangeLogComboBoxDropDownList(campoValidacion))
                            End If
                        Case CampoValidacionBase.enCampoTipo.GTComboBoxIcono
                            If _modoPantalla = enModoPantalla.Changes Then
                                sb.Append(CollectDetallesParaChangeLogComboBoxIconoCambiar(campoValidacion))
                            Else
                                sb.Append(CollectDetallesParaChangeLogComboBoxIcono(campoValidacion))
                            End If
                        Case CampoValidacionBase.enCampoTipo.GTTextBox, CampoValidacionBase.enCampoTipo.GTTextBoxNumericoCantidadConUMCombo, CampoValidacionBase.enCampoTipo.UltraTextEditor
                            If _modoPantalla = enModoPantalla.Changes Then
                                sb.Append(CollectDetallesParaChangeLogTextBoxCambiar(campoValidacion))
                            Else
                                sb.Append(CollectDetallesParaChangeLogTextBox(campoValidacion))
                            End If
                        Case CampoValidacionBase.enCampoTipo.GTComboBoxCalendario
                            If _modoPantalla = enModoPantalla.Changes Then
                                sb.Append(CollectDetallesParaChangeLogComboBoxCalendarioCambiar(campoValidacion))
                            Else
                                sb.Append(CollectDetallesParaChangeLogComboBoxCalendario(campoValidacion))
                            End If
                        Case CampoValidacionBase.enCampoTipo.UltraCheckEditor
                            If _modoPantalla = enModoPantalla.Changes Then
                                sb.Append(CollectDetallesParaChangeLogUltraCheckEditorCambiar(campoValidacion))
                            Else
                                sb.Append(CollectDetallesParaChangeLogUltraCheckEditor(campoValidacion))
                            End If
                    End Select

                End If
            End If
        Next
        Return sb.ToString
    End Function
    ''' <summary>
    ''' Lists the checked items of the new value: name "Zonas" with items A and B checked gives
    ''' "Zonas ( [A],  [B])", because each item brings its own leading space. With nothing checked,
    ''' a single placeholder for text id 17002 is written inside the brackets.
    ''' </summary>
    Private Function CollectDetallesParaChangeLogListBoxCheck(ByVal campoValidacion As CampoValidacionBase) As String
        Dim sb As StringBuilder = Nothing
        Dim scICL As SimpleItemCheckList = Nothing
        Dim lsICL As List(Of SimpleItemCheckList) = Nothing
        Dim bFirstLoop As Boolean = True

        sb = New StringBuilder
        lsICL = CType(campoValidacion.ValorNuevo, List(Of SimpleItemCheckList))
        If campoValidacion.IdiomaCampoNombre >= 0 Then
            sb.Append("##**n**##".Replace("n", campoValidacion.IdiomaCampoNombre.ToString) & " (")
        Else
            sb.Append(campoValidacion.CampoNombre & " (")
        End If
        For Each scICL In lsICL
            If scICL.ItemChecked Then
                If Not bFirstLoop Then
                    sb.Append(", ")
                Else
                    bFirstLoop = False
                End If
                If scICL.IDIdiomaNombreItem >= 0 Then
                    sb.Append(" [" & "##**n**##".Replace("n", scICL.IDIdiomaNombreItem.ToString) & "]")
                Else
                    sb.Append(" [" & scICL.NombreItem & "]")
                End If

            End If
        Next

        If bFirstLoop Then
            sb.Append(" [" & "##**n**##".Replace("n", (17002).ToString) & "]")
        End If
        sb.Append(")")

        Return sb.ToString

    End Function
    ''' <summary>
    ''' Compares the original and new item lists: items only in the new list are written as
    ''' false-&gt;true and items only in the original as true-&gt;false, using the ids from
    ''' AyudaGeneral.ObtenerBooleanComoIdiomaID. Membership uses List.Contains, so it depends on how
    ''' SimpleItemCheckList compares for equality.
    ''' </summary>
    Private Function CollectDetallesParaChangeLogListBoxCheckCambiar(ByVal campoValidacion As CampoValidacionBase) As String
        Dim sb As StringBuilder = Nothing
        Dim scICL As SimpleItemCheckList = Nothing
        Dim lsICLOriginal As List(Of SimpleItemCheckList) = Nothing
        Dim lsICLNuevo As List(Of SimpleItemCheckList) = Nothing
        Dim bFirstLoop As Boolean = True

        sb = New StringBuilder

        lsICLOriginal = CType(campoValidacion.ValorOriginal, List(Of SimpleItemCheckList))
        lsICLNuevo = CType(campoValidacion.ValorNuevo, List(Of SimpleItemCheckList))
        If campoValidacion.IdiomaCampoNombre >= 0 Then
            sb.Append("##**n**##".Replace("n", campoValidacion.IdiomaCampoNombre.ToString) & " (")
        Else
            sb.Append(campoValidacion.CampoNombre & " (")
        End If
        For Each scICL In lsICLNuevo
            If Not lsICLOriginal.Contains(scICL) Then
                If Not bFirstLoop Then
                    sb.Append(", ")
                Else
                    bFirstLoop = False
                End If
                If scICL.IDIdiomaNombreItem >= 0 Then
                    sb.Append("##**n**##".Replace("n", scICL.IDIdiomaNombreItem.ToString) & "[" & _
                              "##**n**##".Replace("n", AyudaGeneral.ObtenerBooleanComoIdiomaID(False).ToString) & "]->[" & _
                              "##**n**##".Replace("n", AyudaGeneral.ObtenerBooleanComoIdiomaID(True).ToString) & "]")
                Else
                    sb.Append(scICL.NombreItem & "[" & _
                              "##**n**##".Replace("n", AyudaGeneral.ObtenerBooleanComoIdiomaID(False).ToString) & "]->[" & _
                              "##**n**##".Replace("n", AyudaGeneral.ObtenerBooleanComoIdiomaID(True).ToString.ToString) & "]")
                End If

            End If
        Next
        For Each scICL In lsICLOriginal
            If Not lsICLNuevo.Contains(scICL) Then
                If Not bFirstLoop Then
                    sb.Append(", ")
                Else
                    bFirstLoop = False
                End If
                If scICL.IDIdiomaNombreItem >= 0 Then
                    sb.Append("##**n**##".Replace("n", scICL.IDIdiomaNombreItem.ToString) & "[" & _
                              "##**n**##".Replace("n", AyudaGeneral.ObtenerBooleanComoIdiomaID(True).ToString) & "]->[" & _
                              "##**n**##".Replace("n", AyudaGeneral.ObtenerBooleanComoIdiomaID(False).ToString) & "]")
                Else
                    sb.Append(scICL.NombreItem & "[" & _
                              "##**n**##".Replace("n", AyudaGeneral.ObtenerBooleanComoIdiomaID(True).ToString) & "]->[" & _
                              "##**n**##".Replace("n", AyudaGeneral.ObtenerBooleanComoIdiomaID(False).ToString) & "]")
                End If
            End If
        Next

        sb.Append(")")

        Return sb.ToString

    End Function
    ''' <summary>
    ''' Writes the name followed by the selected item in brackets, or " [ ]" when nothing is
    ''' selected, as in "Divisa [EUR]".
    ''' </summary>
    Private Function CollectDetallesParaChangeLogComboBoxDropDownList(ByVal campoValidacion As CampoValidacionBase) As String
        Dim sb As StringBuilder = Nothing
        Dim si As SimpleItem = Nothing

        sb = New StringBuilder
        si = CType(campoValidacion.ValorNuevo, SimpleItem)

        If campoValidacion.IdiomaCampoNombre >= 0 Then
            sb.Append("##**n**##".Replace("n", campoValidacion.IdiomaCampoNombre.ToString))
        Else
            sb.Append(campoValidacion.CampoNombre)
        End If
        If si IsNot Nothing Then
            If si.IDIdiomaNombreItem >= 0 Then
                sb.Append(" [" & "##**n**##".Replace("n", si.IDIdiomaNombreItem.ToString) & "]")
            Else
                sb.Append(" [" & si.NombreItem & "]")
            End If

        Else
            sb.Append(" [ ]")
        End If

        Return sb.ToString
    End Function
    ''' <summary>
    ''' Writes the name followed by " [old]-&gt; [new]", with " [ ]" on either side whose value is
    ''' Nothing.
    ''' </summary>
    Private Function CollectDetallesParaChangeLogComboBoxDropDownListCambiar(ByVal campoValidacion As CampoValidacionBase) As String
        Dim sb As StringBuilder = Nothing
        Dim siOriginal As SimpleItem = Nothing
        Dim siNuevo As SimpleItem = Nothing

        sb = New StringBuilder
        siOriginal = CType(campoValidacion.ValorOriginal, SimpleItem)
        siNuevo = CType(campoValidacion.ValorNuevo, SimpleItem)

        If campoValidacion.IdiomaCampoNombre >= 0 Then
            sb.Append("##**n**##".Replace("n", campoValidacion.IdiomaCampoNombre.ToString))
        Else
            sb.Append(campoValidacion.CampoNombre)
        End If
        If siOriginal IsNot Nothing Then
            If siOriginal.IDIdiomaNombreItem >= 0 Then
                sb.Append(" [" & "##**n**##".Replace("n", siOriginal.IDIdiomaNombreItem.ToString) & "]->")
            Else
                sb.Append(" [" & siOriginal.NombreItem & "]->")
            End If

        Else
            sb.Append(" [ ]->")
        End If
        If siNuevo IsNot Nothing Then
            If siNuevo.IDIdiomaNombreItem >= 0 Then
                sb.Append(" [" & "##**n**##".Replace("n", siNuevo.IDIdiomaNombreItem.ToString) & "]")
            Else
                sb.Append(" [" & siNuevo.NombreItem & "]")
            End If

        Else
            sb.Append(" [ ]")
        End If

        Return sb.ToString
    End Function
    ''' <summary>
    ''' Icon combos always write the item's NombreItem, never a text id, and read it from the
    ''' selected item.
    ''' </summary>
    Private Function CollectDetallesParaChangeLogComboBoxIcono(ByVal campoValidacion As CampoValidacionBase) As String
        Dim sb As StringBuilder = Nothing
        Dim si As SimpleItem = Nothing

        sb = New StringBuilder
        si = CType(campoValidacion.ValorNuevo, SimpleItem)

        If campoValidacion.IdiomaCampoNombre >= 0 Then
            sb.Append("##**n**##".Replace("n", campoValidacion.IdiomaCampoNombre.ToString))
        Else
            sb.Append(campoValidacion.CampoNombre)
        End If

        sb.Append(" [" & si.NombreItem & "]")

        Return sb.ToString
    End Function
    ''' <summary>
    ''' Writes the name followed by " [old]-&gt;[new]" from the two items' NombreItem.
    ''' </summary>
    Private Function CollectDetallesParaChangeLogComboBoxIconoCambiar(ByVal campoValidacion As CampoValidacionBase) As String
        Dim sb As StringBuilder = Nothing
        Dim siOriginal As SimpleItem = Nothing
        Dim siNuevo As SimpleItem = Nothing

        sb = New StringBuilder
        siOriginal = CType(campoValidacion.ValorOriginal, SimpleItem)
        siNuevo = CType(campoValidacion.ValorNuevo, SimpleItem)

        If campoValidacion.IdiomaCampoNombre >= 0 Then
            sb.Append("##**n**##".Replace("n", campoValidacion.IdiomaCampoNombre.ToString))
        Else
            sb.Append(campoValidacion.CampoNombre)
        End If

        sb.Append(" [" & siOriginal.NombreItem & "]->")
        sb.Append("[" & siNuevo.NombreItem & "]")

        Return sb.ToString
    End Function
    ''' <summary>
    ''' Line breaks are replaced by single spaces so the entry stays on one line: "a", a newline and
    ''' "b" log as "Nota [a b]".
    ''' </summary>
    Private Function CollectDetallesParaChangeLogTextBox(ByVal campoValidacion As CampoValidacionBase) As String
        Dim strSalida As String = String.Empty
        Dim strNuevo As String = String.Empty

        strNuevo = CType(campoValidacion.ValorNuevo, String).Replace(System.Environment.NewLine, Space(1))

        If campoValidacion.IdiomaCampoNombre >= 0 Then
            strSalida = "##**n**##".Replace("n", campoValidacion.IdiomaCampoNombre.ToString) & " [" & strNuevo & "]"
        Else
            strSalida = campoValidacion.CampoNombre & " [" & strNuevo & "]"
        End If

        Return strSalida
    End Function
    ''' <summary>
    ''' Flattens both values the same way and writes them as "Name [old]-&gt;[new]".
    ''' </summary>
    Private Function CollectDetallesParaChangeLogTextBoxCambiar(ByVal campoValidacion As CampoValidacionBase) As String
        Dim strSalida As String = String.Empty
        Dim strOriginal As String = String.Empty
        Dim strNuevo As String = String.Empty

        strOriginal = CType(campoValidacion.ValorOriginal, String).Replace(System.Environment.NewLine, Space(1))
        strNuevo = CType(campoValidacion.ValorNuevo, String).Replace(System.Environment.NewLine, Space(1))

        If campoValidacion.IdiomaCampoNombre >= 0 Then
            strSalida = "##**n**##".Replace("n", campoValidacion.IdiomaCampoNombre.ToString) & " [" & strOriginal & "]->[" & strNuevo & "]"
        Else
            strSalida = campoValidacion.CampoNombre & " [" & strOriginal & "]->[" & strNuevo & "]"
        End If

        Return strSalida
    End Function
    ''' <summary>
    ''' Formats both dates according to the target control's calendar type, so the target must be a
    ''' GTComboBoxCalendario. FechaCortoInvertido writes only the day as two digits and a month-name
    ''' placeholder from ObtenerMesDelAnoLargoIDIdioma, so 5 March gives "05 " plus the placeholder
    ''' for month 3. Other types use ObtenerFechaCorto.
    ''' </summary>
    Private Function CollectDetallesParaChangeLogComboBoxCalendarioCambiar(ByVal campoValidacion As CampoValidacionBase) As String
        Dim strSalida As String = String.Empty
        Dim dtOriginal As Date = Nothing
        Dim dtNuevo As Date = Nothing
        Dim gcb As GTComboBoxCalendario = Nothing


        dtOriginal = CType(campoValidacion.ValorOriginal, Date)
        dtNuevo = CType(campoValidacion.ValorNuevo, Date)
        gcb = CType(campoValidacion.TargetControl, GTComboBoxCalendario)


        If gcb.TipoDeCalendario = GTCalendarioBox.enTipoDeCalendario.FechaCortoInvertido Then
            If campoValidacion.IdiomaCampoNombre >= 0 Then
                strSalida = "##**n**##".Replace("n", campoValidacion.IdiomaCampoNombre.ToString) & " [" & _
                      Format(dtOriginal.Day, "#00") & " " & "##**n**##".Replace("n", RalvoNia.CalendarioInfo.ObtenerMesDelAnoLargoIDIdioma(dtOriginal.Month).ToString) & "]->[" & _
                                    Format(dtNuevo.Day, "#00") & " " & "##**n**##".Replace("n", RalvoNia.CalendarioInfo.ObtenerMesDelAnoLargoIDIdioma(dtNuevo.Month).ToString) & "]"
            Else
                strSalida = campoValidacion.CampoNombre & " [" & _
                                    Format(dtOriginal.Day, "#00") & " " & "##**n**##".Replace("n", RalvoNia.CalendarioInfo.ObtenerMesDelAnoLargoIDIdioma(dtOriginal.Month).ToString) & "]->[" & _
                                     Format(dtNuevo.Day, "#00") & " " & "##**n**##".Replace("n", RalvoNia.CalendarioInfo.ObtenerMesDelAnoLargoIDIdioma(dtNuevo.Month).ToString) & "]"
            End If

        Else
            If campoValidacion.IdiomaCampoNombre >= 0 Then
                strSalida = "##**n**##".Replace("n", campoValidacion.IdiomaCampoNombre.ToString) & " [" & _
                                       RalvoNia.CalendarioInfo.ObtenerFechaCorto(dtOriginal) & "]->[" & _
                                       RalvoNia.CalendarioInfo.ObtenerFechaCorto(dtNuevo) & "]"
            Else
                strSalida = campoValidacion.CampoNombre & " [" & _
                                    RalvoNia.CalendarioInfo.ObtenerFechaCorto(dtOriginal) & "]->[" & _
                                    RalvoNia.CalendarioInfo.ObtenerFechaCorto(dtNuevo) & "]"
            End If
        End If

        Return strSalida
    End Function
    ''' <summary>
    ''' New-value-only version of the calendar formatting, with the same two layouts chosen by
    ''' TipoDeCalendario.
    ''' </summary>
    Private Function CollectDetallesParaChangeLogComboBoxCalendario(ByVal campoValidacion As CampoValidacionBase) As String
        Dim strSalida As String = String.Empty
        Dim dtNuevo As Date = Nothing
        Dim gcb As GTComboBoxCalendario = Nothing


        dtNuevo = CType(campoValidacion.ValorNuevo, Date)
        gcb = CType(campoValidacion.TargetControl, GTComboBoxCalendario)

        If gcb.TipoDeCalendario = GTCalendarioBox.enTipoDeCalendario.FechaCortoInvertido Then
            If campoValidacion.IdiomaCampoNombre >= 0 Then
                strSalida = "##**n**##".Replace("n", campoValidacion.IdiomaCampoNombre.ToString) & " [" & _
                   Format(dtNuevo.Day, "#00") & " " & "##**n**##".Replace("n", RalvoNia.CalendarioInfo.ObtenerMesDelAnoLargoIDIdioma(dtNuevo.Month).ToString) & "]"
            Else
                strSalida = campoValidacion.CampoNombre & " [" & _
                     Format(dtNuevo.Day, "#00") & " " & "##**n**##".Replace("n", RalvoNia.CalendarioInfo.ObtenerMesDelAnoLargoIDIdioma(dtNuevo.Month).ToString) & "]"
            End If

        Else
            If campoValidacion.IdiomaCampoNombre >= 0 Then
                strSalida = "##**n**##".Replace("n", campoValidacion.IdiomaCampoNombre.ToString) & " [" & _
                                       RalvoNia.CalendarioInfo.ObtenerFechaCorto(dtNuevo) & "]"
            Else
                strSalida = campoValidacion.CampoNombre & " [" & _
                                    RalvoNia.CalendarioInfo.ObtenerFechaCorto(dtNuevo) & "]"
            End If
        End If

        Return strSalida
    End Function
    ''' <summary>
    ''' Writes each boolean as the placeholder of the text id that
    ''' AyudaGeneral.ObtenerBooleanComoIdiomaID returns for it, in the form "Name [old]-&gt;[new]".
    ''' </summary>
    Private Function CollectDetallesParaChangeLogUltraCheckEditorCambiar(ByVal campoValidacion As CampoValidacionBase) As String
        Dim strSalida As String = String.Empty
        Dim bOriginal As Boolean = False
        Dim bNuevo As Boolean = False

        bOriginal = CType(campoValidacion.ValorOriginal, Boolean)
        bNuevo = CType(campoValidacion.ValorNuevo, Boolean)

        If campoValidacion.IdiomaCampoNombre >= 0 Then
            strSalida = "##**n**##".Replace("n", campoValidacion.IdiomaCampoNombre.ToString) & " [" & _
                                    "##**n**##".Replace("n", AyudaGeneral.ObtenerBooleanComoIdiomaID(bOriginal).ToString) & "]->[" & _
                                     "##**n**##".Replace("n", AyudaGeneral.ObtenerBooleanComoIdiomaID(bNuevo).ToString) & "]"
        Else
            strSalida = campoValidacion.CampoNombre & " [" & _
                                 "##**n**##".Replace("n", AyudaGeneral.ObtenerBooleanComoIdiomaID(bOriginal).ToString) & "]->[" & _
                                  "##**n**##".Replace("n", AyudaGeneral.ObtenerBooleanComoIdiomaID(bNuevo).ToString) & "]"
        End If

        Return strSalida
    End Function
    ''' <summary>
    ''' Writes the new boolean alone as "Name [placeholder]", using the same boolean-to-text-id
    ''' mapping.
    ''' </summary>
    Private Function CollectDetallesParaChangeLogUltraCheckEditor(ByVal campoValidacion As CampoValidacionBase) As String
        Dim strSalida As String = String.Empty
        Dim bNuevo As Boolean = False

        bNuevo = CType(campoValidacion.ValorNuevo, Boolean)

        If campoValidacion.IdiomaCampoNombre >= 0 Then
            strSalida = "##**n**##".Replace("n", campoValidacion.IdiomaCampoNombre.ToString) & " [" & _
                                     "##**n**##".Replace("n", AyudaGeneral.ObtenerBooleanComoIdiomaID(bNuevo).ToString) & "]"
        Else
            strSalida = campoValidacion.CampoNombre & " [" & _
                                  "##**n**##".Replace("n", AyudaGeneral.ObtenerBooleanComoIdiomaID(bNuevo).ToString) & "]"
        End If

        Return strSalida
    End Function
#End Region


End Class
