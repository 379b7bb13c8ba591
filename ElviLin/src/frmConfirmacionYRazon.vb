' Shows a dialog with a title, a message, a header icon chosen by type, and a text box where the
' user must type a reason. The constructor stores its inputs and then, in order, sets up the skin
' and button texts, lays out the controls around the measured message, wires the mouse, key and
' button handlers, and builds the text box validator. Every way out goes through CerrarPantalla,
' which sets ResultadoDePantalla and copies the typed text into Razon only when an accept passes
' validation. Dragging the form moves it, and a close area drawn in the top-right corner cancels.
Imports DorraVik
Imports MitaVo
Imports QuameDor
Imports MimeNix

Public Class frmConfirmacionYRazon
    Implements IPantallaStandard

#Region "   IPantallaStandard"


    ''' <summary>
    ''' The value picks the header icon in InicializarPantalla.
    ''' </summary>
    Public Enum enConfirmacionYRazonTipo

        Information = 1
        Advertencia = 2
        Pregunta = 3
        ' Nombres con los que el escritorio pide la confirmacion de un borrado.
        Eliminar = Pregunta
        EliminacionConLogs = Pregunta
    End Enum


#End Region


#Region "   Propietats"


    Private _strTitolo As String = String.Empty
    Private _strMessage As String = String.Empty
    Private _confirmacionYRazonTipo As enConfirmacionYRazonTipo = enConfirmacionYRazonTipo.Information
    Private _strRazon As String = String.Empty

    ''' <summary>
    ''' _bIsMoving and _pLastKnownMouseMovePoint hold the drag state between MouseDown, MouseMove
    ''' and MouseUp.
    ''' </summary>
    Private _bIsMoving As Boolean = False
    Private _pLastKnownMouseMovePoint As New Point
    ''' <summary>
    ''' Set just before Me.Close so _FormClosing does not treat that close as a second cancel.
    ''' </summary>
    Private _bIsClosing As Boolean = False
    Private _validacionTextBox As CampoValidacionTextBox = Nothing
    ''' <summary>
    ''' Starts as Cancel, so any close that is not an accepted, validated one reports Cancel.
    ''' </summary>
    Private _resultadoDePantalla As enResultadoDePantalla = enResultadoDePantalla.Cancel

#End Region


#Region "   Disseny"


    Private _pantallaBackgroundPaint As IPantallaBackgroundPaint = Nothing

#End Region


#Region "   Formulari"


    Private Sub frmBase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Centers over the owner, e.g. owner Left 100, Width 800, own Width 400 gives Left 100 +
        ' 200 = 300; with no owner the position is left unchanged.
        If Me.Owner IsNot Nothing Then

            Me.Left = Me.Owner.Left + ((Me.Owner.Width - Me.Width) / 2)
            Me.Top = Me.Owner.Top + ((Me.Owner.Height - Me.Height) / 2)

        End If

    End Sub


    Public Sub New(ByVal strTitolo As String, _
                   ByVal strMessage As String, _
                   ByVal confirmacionYRazonTipo As enConfirmacionYRazonTipo)

        MyBase.New()
        InitializeComponent()

        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        Me.DoubleBuffered = True

        _strTitolo = strTitolo
        _strMessage = strMessage
        _confirmacionYRazonTipo = confirmacionYRazonTipo

        ' Order matters: the skin must exist before the handlers run, because IsInCerrarArea reads
        ' its close-area size, and the layout needs the stored message text.
        InicializarPantalla()
        InicializarControlesPosicion()
        InicializarEventosDePantalla()
        InicializarValidacion()

    End Sub


    Private Sub InicializarPantalla()

        _resultadoDePantalla = enResultadoDePantalla.Cancel

        _pantallaBackgroundPaint = New BackgroundSkinMsgBoxStandard
        _pantallaBackgroundPaint.PermiteCambiarTamano = False
        _pantallaBackgroundPaint.PermiteCerrar = True
        _pantallaBackgroundPaint.Header = _strTitolo

        ' A type outside 1 to 3 matches no Case and leaves the header without an image.
        Select Case _confirmacionYRazonTipo
            Case enConfirmacionYRazonTipo.Information
                _pantallaBackgroundPaint.HeaderImage = My.Resources.SimbolInformacion_32x32
            Case enConfirmacionYRazonTipo.Advertencia
                _pantallaBackgroundPaint.HeaderImage = My.Resources.SimbolAdvertencia_32x32
            Case enConfirmacionYRazonTipo.Pregunta
                _pantallaBackgroundPaint.HeaderImage = My.Resources.SimbolPregunta_32x32
        End Select

        btnAceptar.ButtonText = MitaVo.SoporteDeIdiomas.TomarTexto(3000)
        btnCancelar.ButtonText = MitaVo.SoporteDeIdiomas.TomarTexto(3001)
        lblMessage.Text = _strMessage

    End Sub


    Private Sub InicializarControlesPosicion()

        ' Top edge of the content; the label sits 13 px above it, at 87.
        Dim intComponentesArriba As Integer = 100
        Dim intComponentesSeparacion As Integer = -1

        'Dimensions basic.

        intComponentesSeparacion = (ColorYFuenteSchemaAntes.AnchoFondoPantallasBasicoCapaInterna + ColorYFuenteSchemaAntes.AnchoFondoPantallasBasicoCapaExternaBorde)

        ' The label takes the size of its text wrapped at the 400 px MaximumSize width, so long
        ' messages grow down onto more lines (AutoSize alone keeps them on one line under Mono).
        lblMessage.AutoSize = False
        lblMessage.MaximumSize = New Drawing.Size(400, 0)
        lblMessage.Size = TextRenderer.MeasureText(_strMessage, lblMessage.Font, lblMessage.MaximumSize, TextFormatFlags.WordBreak)
        ' The form never gets narrower than 300 px plus four gaps. For example, with a gap of 10,
        ' a 250 px label gives a width of 340 and a 380 px label gives 420.
        If lblMessage.Width < 300 Then
            Me.Width = (intComponentesSeparacion * 4) + 300
        Else
            Me.Width = (intComponentesSeparacion * 4) + lblMessage.Width

        End If

        lblMessage.Top = intComponentesArriba - 13
        ' Centers the label in the client area, e.g. a client width of 420 and a label of 380 put
        ' Left at 20.
        lblMessage.Left = Me.ClientRectangle.Width / 2 - lblMessage.Width / 2

        txtRazon.Top = lblMessage.Top + lblMessage.Height + 20
        txtRazon.Left = intComponentesSeparacion * 2
        ' Sizes from the outer width so the box keeps a margin of two gaps on each side.
        txtRazon.Width = Me.Width - (intComponentesSeparacion * 4)


        ' Height stacks the content, e.g. a 30 px label, 35 px button and 20 px box give 100 + 30
        ' + 35 + 20 + 61 = 246.
        Me.Height = intComponentesArriba + _
                    lblMessage.Height + _
                    btnAceptar.Height + _
                    txtRazon.Height + 20 + 41

        ' The buttons sit on both sides of the center with one gap between them, e.g. a client
        ' width of 420, gap 10 and 100 px buttons give Aceptar 105 to 205 and Cancelar from 215.
        btnAceptar.Left = Me.ClientRectangle.Width / 2 - (intComponentesSeparacion / 2 + btnCancelar.Width)
        btnCancelar.Left = Me.ClientRectangle.Width / 2 + (intComponentesSeparacion / 2)

        ' Both buttons are anchored to the bottom, two gaps above the client edge.
        btnAceptar.Top = Me.ClientRectangle.Height - ((intComponentesSeparacion * 2) + btnCancelar.Height)
        btnCancelar.Top = Me.ClientRectangle.Height - ((intComponentesSeparacion * 2) + btnAceptar.Height)


        Me.BringToFront()
        Me.Refresh()

    End Sub


    Private Sub InicializarValidacion()

        ' CerrarPantalla consults this validator through Validacion before it accepts.
        _validacionTextBox = New CampoValidacionTextBox(Nothing, _
                                                        errProveedor, _
                                                        CampoValidacionBase.enValidacionTipo.ObligatorioYLongitud, _
                                                        txtRazon, _
                                                        12009, True)

    End Sub


    Private Sub InicializarEventosDePantalla()

        AddHandler Me.MouseDown, AddressOf Me._MouseDown
        AddHandler Me.MouseMove, AddressOf Me._MouseMove
        AddHandler Me.MouseUp, AddressOf Me._MouseUp
        AddHandler btnAceptar.KeyDown, AddressOf Me._ButtonKeyDown
        AddHandler btnAceptar.OnButtonClicked, AddressOf Me._btnAceptarOnButtonClicked
        AddHandler btnCancelar.KeyDown, AddressOf Me._ButtonKeyDown
        AddHandler btnCancelar.OnButtonClicked, AddressOf Me._btnCancelarOnButtonClicked
        AddHandler txtRazon.KeyDown, AddressOf Me._txtRazonKeyDown

    End Sub


#End Region


#Region "   Pintar Pantalla"


    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)

        ' Forces the scheme color before the base class fills the background, so a BackColor set
        ' elsewhere is overridden.
        If Me.BackColor <> ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaInternal Then
            Me.BackColor = ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaInternal
        End If

        MyBase.OnPaintBackground(e)

    End Sub


    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)

        Dim rClipRectangle As Rectangle = e.ClipRectangle
        If rClipRectangle.Width > 0 Or e.ClipRectangle.Height > 0 Then
            If _pantallaBackgroundPaint IsNot Nothing Then
                ' The skin draws across the whole client rectangle, not just the clip area.
                _pantallaBackgroundPaint.OnPantallaBackgroundPaint(e.Graphics, Me.ClientRectangle)

            End If

        End If

    End Sub


#End Region


#Region "   OnMouse.."


    Private Sub _MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        ' Passes for a left-button press; a press inside the close area starts no drag, so MouseUp
        ' can handle it as a close.
        If e.Button = (e.Button And MouseButtons.Left) Then
            If IsInCerrarArea(e.Location) = False Then
                _pLastKnownMouseMovePoint = e.Location
                _bIsMoving = True
                Me.Cursor = Cursors.SizeAll

            End If

        End If

    End Sub


    Private Sub _MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        If _bIsMoving = True Then
            ' Moves the form by the pointer's offset from where it was grabbed; after the move the
            ' pointer sits at the grab point again, so the point does not need updating.
            Me.Left = Me.Left + (e.Location.X - _pLastKnownMouseMovePoint.X)
            Me.Top = Me.Top + (e.Location.Y - _pLastKnownMouseMovePoint.Y)

        Else
            If IsInCerrarArea(e.Location) = True Then
                Me.Cursor = Cursors.Hand
            Else
                Me.Cursor = Cursors.Default
            End If

        End If

    End Sub


    Private Sub _MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        ' A release over the close area cancels, even at the end of a drag.
        If IsInCerrarArea(e.Location) = True Then
            CerrarPantalla(False)

        End If

        _bIsMoving = False
        Me.Cursor = Cursors.Default

    End Sub



    Private Function IsInCerrarArea(ByVal location As System.Drawing.Point) As Boolean

        ' Hit test for the painted close button, e.g. a client width of 400 and a close area of 30
        ' by 30 give X from 372 to 397 and Y from 3 to 28.
        If location.X < Me.ClientRectangle.Width - 2 And _
           location.X >= Me.ClientRectangle.Width - (_pantallaBackgroundPaint.CerrarWidth - 2) And _
           location.Y > 2 And _
           location.Y <= _pantallaBackgroundPaint.CerrarHeight - 2 Then

            Return True
        End If

        Return False

    End Function


#End Region


#Region "   OnKeyDown.."


    Private Sub _txtRazonKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        ' Enter and Escape count only without Ctrl, Shift or Alt; Enter accepts directly from the
        ' text box.
        If e.Modifiers = Keys.None Then
            Select Case True
                Case e.KeyCode = Keys.Enter
                    CerrarPantalla(True)

                Case e.KeyCode = Keys.Escape
                    CerrarPantalla(False)

            End Select

        End If

    End Sub


    Private Sub _ButtonKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        ' On the buttons only Escape is handled here; clicks come through OnButtonClicked.
        If e.Modifiers = Keys.None And e.KeyCode = Keys.Escape Then
            CerrarPantalla(False)

        End If

    End Sub


    Private Sub _FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)

        ' A user close that did not come through CerrarPantalla is recorded as a cancel.
        If _bIsClosing = False Then
            Select Case e.CloseReason
                Case CloseReason.UserClosing
                    CerrarPantalla(False)

            End Select

        End If

    End Sub


#End Region


#Region "   OnButtonClick"


    Private Sub _btnCancelarOnButtonClicked(ByVal sender As GTBoton)

        CerrarPantalla(False)

    End Sub


    Private Sub _btnAceptarOnButtonClicked(ByVal sender As GTBoton)

        CerrarPantalla(True)

    End Sub


    ''' <summary>
    ''' Stays empty unless an accept passed validation.
    ''' </summary>
    Public ReadOnly Property Razon() As String
        Get
            Return _strRazon
        End Get
    End Property


    Private Sub CerrarPantalla(ByVal bEsAceptar As Boolean)

        If bEsAceptar = True Then
            ' When validation fails the method returns before closing, so the dialog stays open
            ' with its result still Cancel.
            If Validacion() = True Then

                _resultadoDePantalla = enResultadoDePantalla.OK
                _strRazon = txtRazon.Text

            Else
                Exit Sub

            End If

        Else
            _resultadoDePantalla = enResultadoDePantalla.Cancel

        End If

        _bIsClosing = True

        Me.Close()

    End Sub


    Private Function Validacion() As Boolean

        Dim bValidacionOk As Boolean = False


        ' The result comes straight from the validator built in InicializarValidacion.
        bValidacionOk = _validacionTextBox.Validate


        Return bValidacionOk

    End Function


#End Region


#Region "   Devolucio"


    ''' <summary>
    ''' Read by the caller after the dialog has closed; it is OK only after a validated accept.
    ''' </summary>
    Public ReadOnly Property ResultadoDePantalla() As enResultadoDePantalla Implements IPantallaStandard.ResultadoDePantalla
        Get
            Return _resultadoDePantalla
        End Get
    End Property


#End Region


End Class
