' Shows a message dialog whose icon, tint and one-to-five button layout come from two enums. The
' constructor stores the title, message and both enum values. InicializarPantalla then picks the
' header image and the button captions, InicializarControlesPosicion sizes the form around the
' measured message and places the buttons, and InicializarEventosDePantalla attaches the handlers
' last. A button click, Escape on a button and a release in the painted close box all go through
' CerrarPantalla, which turns the layout plus a 1-based option number into an
' enResultadoDePantalla and closes the form. Callers read ResultadoDePantalla afterwards.
#Region " used namespaces "

Imports MimeNix
Imports GTAyudaDeIconos
Imports MitaVo
Imports GTAccesoCapaDatosSoporte
Imports DorraVik

#End Region

''' <summary>
''' Dialog form that reports the user's choice through IPantallaStandard.ResultadoDePantalla; its
''' fields are set once in the constructor and then read by the layout, paint and close code.
''' </summary>
Public Class frmMsgBox
    Inherits MimeNix.DALNENIAForm
    Implements IPantallaStandard

#Region " enumerations "


    ''' <summary>
    ''' Only the four base values 1 to 4 are distinct; every other member is an alias with the same
    ''' value, so Confirmar compares equal to Pregunta and gets the question icon and the untinted
    ''' paint in each Select Case below.
    ''' </summary>
    Public Enum enMsgBoxTipo As Integer
        Information = 1
        Pregunta = 2
        Advertencia = 3
        [Error] = 4
        ' Otros nombres con los que se pide el mismo icono.
        Informacion = Information
        IconoInformacion = Information
        OK = Information
        Question = Pregunta
        Confirmar = Pregunta
        PreguntaEliminar = Pregunta
        PreguntaYesNo = Pregunta
        Warning = Advertencia
        Alerta = Advertencia
        Aviso = Advertencia
        Exclamation = Advertencia
        msgExclamacionOk_CancelOK = Advertencia
        msgObligatorioOK = Advertencia
        ErrorFatal = [Error]
        Critico = [Error]
        mbError = [Error]
        msgErrorOK = [Error]
    End Enum

    ''' <summary>
    ''' Values 1 to 6 each name a fixed button set; the aliases reuse those values, so Cerrar or
    ''' Nada give the single-button OK layout and btnNo gives the two-button SiNo layout.
    ''' </summary>
    Public Enum enMsgBoxBotones As Integer
        OK = 1
        OKATodoOKCancelar = 2
        SiNo = 3
        SiATodoSiNo = 4
        SiNoCancelar = 5
        SiATodoSiNoNoATodoCancelar = 6
        ' Otros nombres con los que se piden los mismos botones.
        Aceptar = OK
        BotonAceptar = OK
        btnOK = OK
        msgbotOK = OK
        mbAceptar = OK
        Cerrar = OK
        Nada = OK
        YesNo = SiNo
        BotonesSiNo = SiNo
        btnNo = SiNo
        msgbotNoYes = SiNo
        YesNoCancel = SiNoCancelar
        YesNoCancelar = SiNoCancelar
    End Enum

#End Region

#Region " variables "

    Private _strTitulo As String = String.Empty
    Private _strMessage As String = String.Empty
    Private _msgBoxTipo As frmMsgBox.enMsgBoxTipo = enMsgBoxTipo.Information
    Private _msgBoxBotones As frmMsgBox.enMsgBoxBotones = enMsgBoxBotones.OK

    ''' <summary>
    ''' True from a left press outside the close box until the next mouse release; while it is set,
    ''' MouseMove drags the form.
    ''' </summary>
    Private _bIsMoving As Boolean = False
    ''' <summary>
    ''' Client-coordinate point where the drag started; it is not updated during the drag because
    ''' the form moves along with the cursor.
    ''' </summary>
    Private _pLastKnownMouseMovePoint As New Point

    ''' <summary>
    ''' Starts as Cancel and changes only inside CerrarPantalla, so any close that does not pass
    ''' through CerrarPantalla reports Cancel.
    ''' </summary>
    Private _resultadoDePantalla As enResultadoDePantalla = enResultadoDePantalla.Cancel

    ''' <summary>
    ''' Set by CerrarPantalla just before Me.Close so that _FormClosing does not choose a result a
    ''' second time.
    ''' </summary>
    Private _bIsClosing As Boolean = False

    'objeto que se encargara de pintarme el fondo
    Private _pantallaBackgroundPaint As IPantallaBackgroundPaint = Nothing

#End Region

#Region " constructor "

    ''' <summary>
    ''' Call order matters: the fields must be stored before InicializarPantalla reads them, and the
    ''' handlers are attached last so IsInCerrarArea, which reads the paint object's close-box size,
    ''' never runs before that object exists.
    ''' </summary>
    Public Sub New(ByVal strTitulo As String, _
                   ByVal strMessage As String, _
                   ByVal msgBoxTipo As frmMsgBox.enMsgBoxTipo, _
                   ByVal msgBoxBotones As frmMsgBox.enMsgBoxBotones)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        'esto me arregla los flickers del formulario que se crea a veces al hacer cambios de tamaño
        ' o redibujos en diferentes ocasiones
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        Me.DoubleBuffered = True


        'inicializar las variables que tengo que usar
        _strTitulo = strTitulo
        _strMessage = strMessage
        _msgBoxTipo = msgBoxTipo
        _msgBoxBotones = msgBoxBotones

        'iniciar la pantalla
        Me.InicializarPantalla()

        'inicializar posiciones y controles
        Me.InicializarControlesPosicion()

        'inicializar eventos pantalla
        Me.InicializarEventosDePantalla()

    End Sub

    ''' <summary>
    ''' Centres the form over its owner; with no owner the position is left alone. Example: owner
    ''' Left 100 and Width 800 with form Width 340 give Left = 100 + (800 - 340) / 2 = 330.
    ''' Convert.ToInt32 rounds a .5 result to the even integer.
    ''' </summary>
    Private Sub frmBase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not Me.Owner Is Nothing Then
            Me.Left = Convert.ToInt32(Me.Owner.Left + (Me.Owner.Width - Me.Width) / 2)
            Me.Top = Convert.ToInt32(Me.Owner.Top + (Me.Owner.Height - Me.Height) / 2)
        End If
    End Sub

#End Region

#Region " funciones auxiliares "

    ''' <summary>
    ''' Resets the result, builds the skin painter (fixed size, closable), chooses the header icon
    ''' from the icon kind and fills the captions of the buttons the layout uses; captions of unused
    ''' buttons are left as they were.
    ''' </summary>
    Private Sub InicializarPantalla()

        'configurar la pantalla
        _resultadoDePantalla = enResultadoDePantalla.Cancel



        'crear el objeto que me dibujara el background, icono, titulo y cerrar
        _pantallaBackgroundPaint = New BackgroundSkinMsgBoxStandard
        _pantallaBackgroundPaint.PermiteCambiarTamano = False
        _pantallaBackgroundPaint.PermiteCerrar = True

        'inicializar su titulo
        _pantallaBackgroundPaint.Header = _strTitulo

        'encontrar su icon
        Select Case _msgBoxTipo
            Case enMsgBoxTipo.Information
                _pantallaBackgroundPaint.HeaderImage = My.Resources.SimbolInformacion_32x32
            Case enMsgBoxTipo.Pregunta
                _pantallaBackgroundPaint.HeaderImage = My.Resources.SimbolPregunta_32x32
            Case enMsgBoxTipo.Advertencia
                _pantallaBackgroundPaint.HeaderImage = My.Resources.SimbolAdvertencia_32x32
            Case enMsgBoxTipo.Error
                _pantallaBackgroundPaint.HeaderImage = My.Resources.SimbolError_32x32
        End Select

        'inicializar posiciones y poner los textos correspondientes a las opciones
        Select Case _msgBoxBotones
            ' Each caption must match the result CerrarPantalla assigns to that button's option
            ' number, because the click path uses only the Tag and not the text.
            Case enMsgBoxBotones.OK
                btnOption1.ButtonText = SoporteDeIdiomas.TomarTexto(3003)
            Case enMsgBoxBotones.OKATodoOKCancelar
                btnOption1.ButtonText = SoporteDeIdiomas.TomarTexto(3014)
                btnOption2.ButtonText = SoporteDeIdiomas.TomarTexto(3003)
                btnOption3.ButtonText = SoporteDeIdiomas.TomarTexto(3001)
            Case enMsgBoxBotones.SiNo
                btnOption1.ButtonText = SoporteDeIdiomas.TomarTexto(3004)
                btnOption2.ButtonText = SoporteDeIdiomas.TomarTexto(3005)
            Case enMsgBoxBotones.SiATodoSiNo
                btnOption1.ButtonText = SoporteDeIdiomas.TomarTexto(3008)
                btnOption2.ButtonText = SoporteDeIdiomas.TomarTexto(3004)
                btnOption3.ButtonText = SoporteDeIdiomas.TomarTexto(3005)
            Case enMsgBoxBotones.SiNoCancelar
                btnOption1.ButtonText = SoporteDeIdiomas.TomarTexto(3004)
                btnOption2.ButtonText = SoporteDeIdiomas.TomarTexto(3005)
                btnOption3.ButtonText = SoporteDeIdiomas.TomarTexto(3001)
            Case enMsgBoxBotones.SiATodoSiNoNoATodoCancelar
                btnOption1.ButtonText = SoporteDeIdiomas.TomarTexto(3008)
                btnOption2.ButtonText = SoporteDeIdiomas.TomarTexto(3004)
                btnOption3.ButtonText = SoporteDeIdiomas.TomarTexto(3005)
                btnOption4.ButtonText = SoporteDeIdiomas.TomarTexto(3009)
                btnOption5.ButtonText = SoporteDeIdiomas.TomarTexto(3001)
        End Select

        ' These Tags are the option numbers that the shared click handler passes to
        ' CerrarPantalla. They are set on all five buttons, including hidden ones.
        btnOption1.Tag = 1
        btnOption2.Tag = 2
        btnOption3.Tag = 3
        btnOption4.Tag = 4
        btnOption5.Tag = 5

        'posicionar el texto
        Me.lblMessage.Text = _strMessage

    End Sub

    ''' <summary>
    ''' Order matters here: the label is measured first, the form width is set before anything is
    ''' centred, and the height is set before the buttons are placed against the client bottom.
    ''' ClientRectangle follows each of these changes.
    ''' </summary>
    Private Sub InicializarControlesPosicion()

        'Setear los botones en su posicion inicial
        Dim iPosInicialY As Integer = 100
        ' Sum of the inner and outer background border widths from the colour scheme. Below it
        ' serves as the margin unit (four of them in the form width) and as the gap between
        ' adjacent buttons.
        Dim iTamanoPosTempY As Integer = -1

        iTamanoPosTempY = _
            ColorYFuenteSchemaAntes.AnchoFondoPantallasBasicoCapaInterna + _
            ColorYFuenteSchemaAntes.AnchoFondoPantallasBasicoCapaExternaBorde

        ' The label takes the size of its text wrapped at the MaximumSize width, so long text
        ' grows down instead of out (AutoSize alone keeps it on one line under Mono). A height
        ' of 0 leaves the height unbounded.
        lblMessage.AutoSize = False
        ' The five-button layout wraps the message at 550, the same value that fixes that layout's
        ' form width below, so the text spans the wider button row.
        If _msgBoxBotones = enMsgBoxBotones.SiATodoSiNoNoATodoCancelar Then
            lblMessage.MaximumSize = New Size(550, 0)
        Else
            lblMessage.MaximumSize = New Size(400, 0)
        End If
        lblMessage.Size = TextRenderer.MeasureText(_strMessage, lblMessage.Font, lblMessage.MaximumSize, TextFormatFlags.WordBreak)


        'redimencionar la forma
        If _msgBoxBotones = enMsgBoxBotones.SiATodoSiNoNoATodoCancelar Then
            ' The five-button form is always 4 gaps + 550 wide, whatever the message length.
            Me.Width = iTamanoPosTempY * 4 + 550
        Else
            ' Other layouts follow the measured label with a floor of 300. With a border sum of
            ' 10, a label 250 wide gives 40 + 300 = 340 and a label 380 wide gives 40 + 380 = 420.
            If lblMessage.Width < 300 Then
                Me.Width = iTamanoPosTempY * 4 + 300
            Else
                Me.Width = iTamanoPosTempY * 4 + lblMessage.Width
            End If
        End If

        ' The label starts at 100 - 13 = 87. Centring reads ClientRectangle, which already
        ' reflects the width set above.
        lblMessage.Top = iPosInicialY - 13
        lblMessage.Left = Convert.ToInt32(Me.ClientRectangle.Width / 2 - lblMessage.Width / 2)


        'poner visibles o no los botones
        Me.btnOption1.Visible = True
        ' Visibility follows the button count: option 1 always shows, option 2 in every layout but
        ' OK, option 3 in the three- and five-button layouts, and options 4 and 5 only in the
        ' five-button layout.
        Me.btnOption2.Visible = (_msgBoxBotones = enMsgBoxBotones.OKATodoOKCancelar) Or _
                                    (_msgBoxBotones = enMsgBoxBotones.SiNo) Or _
                                    (_msgBoxBotones = enMsgBoxBotones.SiATodoSiNo) Or _
                                    (_msgBoxBotones = enMsgBoxBotones.SiNoCancelar) Or _
                                    (_msgBoxBotones = enMsgBoxBotones.SiATodoSiNoNoATodoCancelar)
        Me.btnOption3.Visible = (_msgBoxBotones = enMsgBoxBotones.OKATodoOKCancelar) Or _
                                    (_msgBoxBotones = enMsgBoxBotones.SiATodoSiNo) Or _
                                    (_msgBoxBotones = enMsgBoxBotones.SiNoCancelar) Or _
                                    (_msgBoxBotones = enMsgBoxBotones.SiATodoSiNoNoATodoCancelar)
        Me.btnOption4.Visible = (_msgBoxBotones = enMsgBoxBotones.SiATodoSiNoNoATodoCancelar)
        Me.btnOption5.Visible = (_msgBoxBotones = enMsgBoxBotones.SiATodoSiNoNoATodoCancelar)

        'altura de la forma
        Me.Height = iPosInicialY + _
            lblMessage.Height + _
            btnOption2.Height + _
            41

        'posiciones de los botones

        Select Case _msgBoxBotones
            ' Single button: its left edge is half a button width left of centre, which centres it
            ' when the buttons share one width.
            Case enMsgBoxBotones.OK
                Me.btnOption1.Left = Convert.ToInt32(Me.ClientRectangle.Width / 2 - _
                                                                                (btnOption3.Width / 2))
            ' The two buttons straddle the centre with one gap between them: option 1 ends gap/2
            ' left of centre and option 2 starts gap/2 right of it.
            Case enMsgBoxBotones.SiNo
                Me.btnOption1.Left = Convert.ToInt32(Me.ClientRectangle.Width / 2 - _
                                                        ((iTamanoPosTempY / 2) + btnOption1.Width))
                Me.btnOption2.Left = Convert.ToInt32(Me.ClientRectangle.Width / 2 + _
                                                        (iTamanoPosTempY / 2))
            ' Three buttons: option 2 is centred, and option 1 and option 3 sit one gap to either
            ' side of it. Example: client width 340, button width 80 and gap 10 give lefts
            ' 170-120-10 = 40, 170-40 = 130 and 170+40+10 = 220.
            Case enMsgBoxBotones.OKATodoOKCancelar, _
             enMsgBoxBotones.SiATodoSiNo, _
             enMsgBoxBotones.SiNoCancelar
                Me.btnOption1.Left = Convert.ToInt32(Me.ClientRectangle.Width / 2 - _
                                                        ((btnOption1.Width * 1.5) + iTamanoPosTempY))
                Me.btnOption2.Left = Convert.ToInt32(Me.ClientRectangle.Width / 2 - _
                                                        (btnOption2.Width / 2))
                Me.btnOption3.Left = Convert.ToInt32(Me.ClientRectangle.Width / 2 - _
                                                        (-(btnOption3.Width / 2) - iTamanoPosTempY))
            ' Five buttons: option 3 is centred, options 2 and 1 step left and options 4 and 5
            ' step right, each one button width plus one gap from its neighbour, assuming equal
            ' widths.
            Case enMsgBoxBotones.SiATodoSiNoNoATodoCancelar
                Me.btnOption1.Left = Convert.ToInt32(Me.ClientRectangle.Width / 2 - _
                                        ((btnOption1.Width * 1.5) + iTamanoPosTempY + _
                                            btnOption2.Width + iTamanoPosTempY))
                Me.btnOption2.Left = Convert.ToInt32(Me.ClientRectangle.Width / 2 - _
                                                        ((btnOption2.Width * 1.5) + iTamanoPosTempY))
                Me.btnOption3.Left = Convert.ToInt32(Me.ClientRectangle.Width / 2 - _
                                                        (btnOption3.Width / 2))
                Me.btnOption4.Left = Convert.ToInt32(Me.ClientRectangle.Width / 2 - _
                                                        (-(btnOption4.Width / 2) - iTamanoPosTempY))
                Me.btnOption5.Left = Convert.ToInt32(Me.ClientRectangle.Width / 2 - _
                                                        (-(btnOption4.Width / 2) - iTamanoPosTempY - _
                                                            btnOption5.Width - iTamanoPosTempY))
        End Select

        ' Every button sits two gaps plus its own height above the client bottom. This reads the
        ' height set just above (100 + label height + button height + 41), so that assignment must
        ' come first.
        Me.btnOption1.Top = Me.ClientRectangle.Height - _
                            (iTamanoPosTempY * 2 + btnOption1.Height)

        Me.btnOption2.Top = Me.ClientRectangle.Height - _
                            (iTamanoPosTempY * 2 + btnOption2.Height)
        Me.btnOption3.Top = Me.ClientRectangle.Height - _
                            (iTamanoPosTempY * 2 + btnOption3.Height)
        Me.btnOption4.Top = Me.ClientRectangle.Height - _
                    (iTamanoPosTempY * 2 + btnOption4.Height)
        Me.btnOption5.Top = Me.ClientRectangle.Height - _
                    (iTamanoPosTempY * 2 + btnOption5.Height)

        Me.BringToFront()
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' The form's own mouse events provide dragging and the painted close box. All five buttons
    ''' share one KeyDown handler for Escape and one click handler that reads their Tag.
    ''' </summary>
    Private Sub InicializarEventosDePantalla()
        AddHandler Me.MouseDown, AddressOf _MouseDown
        AddHandler Me.MouseMove, AddressOf _MouseMove
        AddHandler Me.MouseUp, AddressOf _MouseUp

        AddHandler btnOption1.KeyDown, AddressOf _ButtonKeyDown
        AddHandler btnOption1.OnButtonClicked, AddressOf _btnOptionXOnButtonClicked
        AddHandler btnOption2.KeyDown, AddressOf _ButtonKeyDown
        AddHandler btnOption2.OnButtonClicked, AddressOf _btnOptionXOnButtonClicked
        AddHandler btnOption3.KeyDown, AddressOf _ButtonKeyDown
        AddHandler btnOption3.OnButtonClicked, AddressOf _btnOptionXOnButtonClicked
        AddHandler btnOption4.KeyDown, AddressOf _ButtonKeyDown
        AddHandler btnOption4.OnButtonClicked, AddressOf _btnOptionXOnButtonClicked
        AddHandler btnOption5.KeyDown, AddressOf _ButtonKeyDown
        AddHandler btnOption5.OnButtonClicked, AddressOf _btnOptionXOnButtonClicked

    End Sub

    ''' <summary>
    ''' Replaces the caption of whichever button yields Cancel in the current layout (option 3 or
    ''' option 5); layouts without such a button ignore the call. Only the caption changes, so that
    ''' button still returns Cancel.
    ''' </summary>
    Public Sub LlevarButonCancelarTexto(ByVal strButonCancelarTexto As String)
        'buscar la opcion qu tiene el botomCancelar

        Select Case _msgBoxBotones
            Case enMsgBoxBotones.OK
                ' no tengo botonCancelar.
            Case enMsgBoxBotones.SiNo
                '' no tengo boton Cancelar
            Case enMsgBoxBotones.SiATodoSiNo
                ' no tengo boton Cancelar
            Case enMsgBoxBotones.OKATodoOKCancelar
                Me.btnOption3.ButtonText = strButonCancelarTexto
            Case enMsgBoxBotones.SiNoCancelar
                Me.btnOption3.ButtonText = strButonCancelarTexto
            Case enMsgBoxBotones.SiATodoSiNoNoATodoCancelar
                Me.btnOption5.ButtonText = strButonCancelarTexto

        End Select


    End Sub

    ''' <summary>
    ''' Renames the button that yields Si: option 1 in SiNo and SiNoCancelar, and option 2 where the
    ''' yes-to-all button comes first. OK and OKATodoOKCancelar have no such button, so nothing
    ''' changes for them.
    ''' </summary>
    Public Sub LlevarButonSiTexto(ByVal strButonSiTexto As String)
        'buscar la opcion qu tiene el botomSi

        Select Case _msgBoxBotones
            Case enMsgBoxBotones.OK
                'no tengo botonSi
            Case enMsgBoxBotones.SiNo
                ''tengo BotonSi
                Me.btnOption1.ButtonText = strButonSiTexto
            Case enMsgBoxBotones.SiATodoSiNo
                ' tengo el botonSi
                Me.btnOption2.ButtonText = strButonSiTexto
            Case enMsgBoxBotones.OKATodoOKCancelar
                ' no tengo boton Si
            Case enMsgBoxBotones.SiNoCancelar
                ' tengo el botonSi
                Me.btnOption1.ButtonText = strButonSiTexto
            Case enMsgBoxBotones.SiATodoSiNoNoATodoCancelar
                ' tengo el botonSi
                Me.btnOption2.ButtonText = strButonSiTexto

        End Select


    End Sub

    ''' <summary>
    ''' Renames the button that yields No: option 2 in the two- and three-button yes/no layouts, and
    ''' option 3 in the layouts that start with yes-to-all. OK and OKATodoOKCancelar are left
    ''' unchanged.
    ''' </summary>
    Public Sub LlevarButonNoTexto(ByVal strButoNoTexto As String)
        'buscar la opcion qu tiene el botomNo

        Select Case _msgBoxBotones
            Case enMsgBoxBotones.OK
                'no tengo botonNo
            Case enMsgBoxBotones.SiNo
                ''tengo BotonNo
                Me.btnOption2.ButtonText = strButoNoTexto
            Case enMsgBoxBotones.SiATodoSiNo
                ' tengo el botonNo
                Me.btnOption3.ButtonText = strButoNoTexto
            Case enMsgBoxBotones.OKATodoOKCancelar
                ' no tengo boton No
            Case enMsgBoxBotones.SiNoCancelar
                ' tengo el botonNo
                Me.btnOption2.ButtonText = strButoNoTexto
            Case enMsgBoxBotones.SiATodoSiNoNoATodoCancelar
                ' tengo el botonNo
                Me.btnOption3.ButtonText = strButoNoTexto

        End Select


    End Sub

#End Region

#Region " pintar la pantalla "

    ''' <summary>
    ''' Forces BackColor to the scheme's inner colour before the base class fills the background;
    ''' the comparison keeps it from reassigning the same value on every paint.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)

        If Me.BackColor <> ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaInternal Then
            Me.BackColor = ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaInternal
        End If
        MyBase.OnPaintBackground(e)
    End Sub

    ''' <summary>
    ''' Has the paint object draw the header, icon, title and close box over the whole client area.
    ''' Warning adds a semi-transparent amber tint and Error a semi-transparent red one, while
    ''' Information and Question draw untinted; aliases follow their base value.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        Dim pRectangleClip As Rectangle = e.ClipRectangle
        ' Painting is skipped only when the clip is empty in both dimensions, because of the Or.
        If pRectangleClip.Width > 0 Or e.ClipRectangle.Height > 0 Then

            'pintar el background, icono y titulo de la pantalla
            If Not _pantallaBackgroundPaint Is Nothing Then

                'pintar un poco mas oscuro el background grafico
                Select Case _msgBoxTipo
                    Case enMsgBoxTipo.Information
                        _pantallaBackgroundPaint.OnPantallaBackgroundPaint(e.Graphics, Me.ClientRectangle)
                    Case enMsgBoxTipo.Pregunta
                        _pantallaBackgroundPaint.OnPantallaBackgroundPaint(e.Graphics, Me.ClientRectangle)
                    Case enMsgBoxTipo.Advertencia
                        _pantallaBackgroundPaint.OnPantallaBackgroundPaint(e.Graphics, Me.ClientRectangle, Color.FromArgb(200, 225, 175, 0))
                    Case enMsgBoxTipo.[Error]
                        _pantallaBackgroundPaint.OnPantallaBackgroundPaint(e.Graphics, Me.ClientRectangle, Color.FromArgb(135, Color.Red))
                End Select

            End If

        End If

    End Sub

#End Region

#Region " funciones graficas "

    ''' <summary>
    ''' Starts a drag on a left press unless the press lands in the close box, where MouseUp handles
    ''' it instead; the SizeAll cursor marks the drag.
    ''' </summary>
    Private Sub _MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = (e.Button And MouseButtons.Left) Then

            If Not IsInCerrarArea(e.Location) Then

                _pLastKnownMouseMovePoint = e.Location
                _bIsMoving = True
                Me.Cursor = Cursors.SizeAll

            End If

        End If
    End Sub

    ''' <summary>
    ''' While dragging, the form shifts by how far the cursor has moved from the press point.
    ''' Example: pressed at (50,20), then the cursor at (55,22) moves the form by +5,+2, which
    ''' brings the cursor back to (50,20) in client terms. This is why the stored point never needs
    ''' updating.
    ''' </summary>
    Private Sub _MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If _bIsMoving Then

            'Y tambien tenemos que cambiar la forma se posiciona en pantalla
            'para eso moveremos la form al new mouse.position dentro de la forma
            'a la posicion de mouse de la previa posicion
            Me.Left += (e.Location.X - _pLastKnownMouseMovePoint.X)
            Me.Top += (e.Location.Y - _pLastKnownMouseMovePoint.Y)

        Else
            ' When not dragging, a hand cursor shows over the close box.
            If IsInCerrarArea(e.Location) Then
                Me.Cursor = Cursors.Hand
            Else
                Me.Cursor = Cursors.Default
            End If
        End If
    End Sub

    ''' <summary>
    ''' A release inside the close box closes the form as if its last button had been chosen;
    ''' dragging always ends here, whatever the release point.
    ''' </summary>
    Private Sub _MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        'checkear si el click que salto esta en el boton cerrar
        If IsInCerrarArea(e.Location) Then
            ' The option number is the layout's last button: OK for OK, No for SiNo, Cancel for
            ' OKATodoOKCancelar and SiNoCancelar, No for SiATodoSiNo, and Cancel for the
            ' five-button layout.
            Select Case _msgBoxBotones

                Case enMsgBoxBotones.OK
                    CerrarPantalla(1)
                Case enMsgBoxBotones.SiNo
                    CerrarPantalla(2)
                Case enMsgBoxBotones.OKATodoOKCancelar, _
                     enMsgBoxBotones.SiATodoSiNo, _
                     enMsgBoxBotones.SiNoCancelar
                    CerrarPantalla(3)
                Case enMsgBoxBotones.SiATodoSiNoNoATodoCancelar
                    CerrarPantalla(5)
            End Select

        End If

        'cambiar el mouse a su estado original
        _bIsMoving = False
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Hit test for the close box drawn at the top right, inset by 2 pixels. Example: with client
    ''' width 340, CerrarWidth 30 and CerrarHeight 24, X from 312 to 337 and Y from 3 to 22 count as
    ''' inside.
    ''' </summary>
    Private Function IsInCerrarArea(ByVal location As Point) As Boolean
        If (location.X < (Me.ClientRectangle.Width - 2) And _
            location.X >= (Me.ClientRectangle.Width) - (_pantallaBackgroundPaint.CerrarWidth - 2) And _
            location.Y > 2 And _
            location.Y <= (_pantallaBackgroundPaint.CerrarHeight - 2)) Then

            Return True

        End If

        Return False
    End Function

    ''' <summary>
    ''' Escape with no modifier keys, pressed while one of the buttons has focus, takes the same
    ''' option as the close box.
    ''' </summary>
    Private Sub _ButtonKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        'chequear si apreto escape
        If e.Modifiers = Keys.None And e.KeyCode = Keys.Escape Then
            Select Case _msgBoxBotones

                Case enMsgBoxBotones.OK
                    CerrarPantalla(1)
                Case enMsgBoxBotones.SiNo
                    CerrarPantalla(2)
                Case enMsgBoxBotones.OKATodoOKCancelar, _
                     enMsgBoxBotones.SiATodoSiNo, _
                                     enMsgBoxBotones.SiNoCancelar
                    CerrarPantalla(3)
                Case enMsgBoxBotones.SiATodoSiNoNoATodoCancelar
                    CerrarPantalla(5)
            End Select
        End If
    End Sub

    Private Sub _FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        'si implica el userClosing porque la X no
        If _bIsClosing = False Then
            Select Case e.CloseReason
                Case CloseReason.UserClosing
                    Select Case _msgBoxBotones
                        Case enMsgBoxBotones.OK
                            CerrarPantalla(1)
                        Case enMsgBoxBotones.SiNo
                            CerrarPantalla(2)
                        Case enMsgBoxBotones.OKATodoOKCancelar, _
                             enMsgBoxBotones.SiATodoSiNo, _
                                            enMsgBoxBotones.SiNoCancelar
                            CerrarPantalla(3)
                        Case enMsgBoxBotones.SiATodoSiNoNoATodoCancelar
                            CerrarPantalla(5)
                    End Select

            End Select

        End If

    End Sub

    ''' <summary>
    ''' The Tag holds 1 to 5, set in InicializarPantalla; CType unboxes it to the option number.
    ''' </summary>
    Private Sub _btnOptionXOnButtonClicked(ByVal sender As GTBoton)
        'me fijo en el tag del objeto que fue clickeado para saber que pantalla cerrar
        CerrarPantalla(CType(sender.Tag, Integer))

    End Sub

#End Region

#Region " Cerrar pantalla "

    ''' <summary>
    ''' Maps the layout and option to a result; for the OK layout the option is ignored. An option
    ''' number the layout does not define leaves the previous result in place, Cancel by default.
    ''' </summary>
    Private Sub CerrarPantalla(ByVal iOptionSelecionado As Integer)
        Select Case _msgBoxBotones
            Case enMsgBoxBotones.OK
                _resultadoDePantalla = enResultadoDePantalla.OK
            Case enMsgBoxBotones.OKATodoOKCancelar
                Select Case iOptionSelecionado
                    Case 1
                        _resultadoDePantalla = enResultadoDePantalla.OKATodo
                    Case 2
                        _resultadoDePantalla = enResultadoDePantalla.OK
                    Case 3
                        _resultadoDePantalla = enResultadoDePantalla.Cancel
                End Select
            Case enMsgBoxBotones.SiNo
                Select Case iOptionSelecionado
                    Case 1
                        _resultadoDePantalla = enResultadoDePantalla.Si
                    Case 2
                        _resultadoDePantalla = enResultadoDePantalla.No
                End Select
            Case enMsgBoxBotones.SiATodoSiNo
                Select Case iOptionSelecionado
                    Case 1
                        _resultadoDePantalla = enResultadoDePantalla.SiATodo
                    Case 2
                        _resultadoDePantalla = enResultadoDePantalla.Si
                    Case 3
                        _resultadoDePantalla = enResultadoDePantalla.No
                End Select
            Case enMsgBoxBotones.SiNoCancelar
                Select Case iOptionSelecionado
                    Case 1
                        _resultadoDePantalla = enResultadoDePantalla.Si
                    Case 2
                        _resultadoDePantalla = enResultadoDePantalla.No
                    Case 3
                        _resultadoDePantalla = enResultadoDePantalla.Cancel
                End Select
            Case enMsgBoxBotones.SiATodoSiNoNoATodoCancelar
                Select Case iOptionSelecionado
                    Case 1
                        _resultadoDePantalla = enResultadoDePantalla.SiATodo
                    Case 2
                        _resultadoDePantalla = enResultadoDePantalla.Si
                    Case 3
                        _resultadoDePantalla = enResultadoDePantalla.No
                    Case 4
                        _resultadoDePantalla = enResultadoDePantalla.NoATodo
                    Case 5
                        _resultadoDePantalla = enResultadoDePantalla.Cancel
                End Select
        End Select

        ' Flagged before Close so the closing handler sees that the result has already been
        ' decided.
        _bIsClosing = True
        Me.Close()
    End Sub

#End Region

#Region " propiedades "

    ''' <summary>
    ''' Meant to be read after the form closes; it holds Cancel until one of the close paths has
    ''' gone through CerrarPantalla.
    ''' </summary>
    Public ReadOnly Property ResultadoDePantalla() As enResultadoDePantalla Implements IPantallaStandard.ResultadoDePantalla
        Get
            Return _resultadoDePantalla
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Each time the form becomes visible the activation timer is restarted, so activation happens
    ''' on a later tick rather than during the visibility change; any exception from the timer calls
    ''' is swallowed.
    ''' </summary>
    Private Sub frmMsgBox_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

        'ver visible nuevamente
        If Me.Visible = True Then
            'activate again the form
            Try

                tmrActivado.Stop()
                tmrActivado.Start()

            Catch ex As Exception


            End Try

        End If

    End Sub

    ''' <summary>
    ''' The first tick while the form is visible stops and disposes the timer and then calls
    ''' Activate, so the dialog takes focus over its parent form; exceptions here are swallowed as
    ''' well.
    ''' </summary>
    Private Sub tmrActivado_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrActivado.Tick
        If Me.Visible = True Then
            Try
                tmrActivado.Stop()
                tmrActivado.Dispose()

                'no puedo acceder a la pantalla para que reciva el focus lo cotrario con un formulario padre
                Me.Activate()

            Catch ex As Exception

            End Try

        End If

    End Sub
End Class
