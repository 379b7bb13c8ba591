Imports DorraVik
Imports System.Windows.Forms
Imports MimeNix
Imports MitaVo

Partial Public Class frmEspera
    ''' <summary>
    ''' String que se mostrara por pantalla
    ''' </summary>
    ''' <remarks></remarks>
    Private _strMessage As String = String.Empty
    ''' <summary>
    ''' Referencia al tratamiento de apariencia
    ''' </summary>
    ''' <remarks></remarks>
    Private _pantallaBackgroundPaint As IPantallaBackgroundPaint = Nothing
    ''' <summary>
    ''' Se pasa a verdadero cuando habra que cerrarlo
    ''' </summary>
    ''' <remarks></remarks>
    Private _bCerrar As Boolean = False
    ''' <summary>
    ''' Instante en el que se ha mostrado por pantalla
    ''' </summary>
    ''' <remarks></remarks>
    Private _dtTiempoVisualizacion As DateTime = Nothing

    ''' <summary>
    ''' Centramos la pantalla sobre su propietario e iniciamos la rotacion
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmEspera_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Owner IsNot Nothing Then
            ' Centres over the owner. For example, an owner at Left 100 and width 800 with
            ' this form 400 wide gives Left 300. Without an owner, the designer's CenterParent
            ' start position applies.
            Me.Left = CInt(Owner.Left + (Owner.Width - Me.Width) / 2)
            Me.Top = CInt(Owner.Top + (Owner.Height - Me.Height) / 2)
        End If
        ctrlEspera.IniciarRotacion(26)
    End Sub

    ''' <summary>
    ''' Constructor de la pantalla
    ''' </summary>
    ''' <param name="strMessage">Mensaje a mostrar</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal strMessage As String)


        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().


        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        Me.DoubleBuffered = True

        ' The caller's text is followed by one blank line and then the translated notice.
        _strMessage = strMessage & System.Environment.NewLine & System.Environment.NewLine & SoporteDeIdiomas.TomarTexto(10020)

        'Se cargan las propiedades de la clase heredada
        InicializarPantalla()
        'Situamos cada control en su sitio
        InicializarControlesPosicion()
        'Asociamos los eventos
        InicializarEventosDePantalla()

        _bCerrar = False
    End Sub
    ''' <summary>
    ''' Inicializamos las propiedades de la visualizacion de pantalla
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InicializarPantalla()

        _pantallaBackgroundPaint = New BackgroundSkinMsgBoxStandard

        _pantallaBackgroundPaint.PermiteCambiarTamano = False
        _pantallaBackgroundPaint.PermiteCerrar = False
        _pantallaBackgroundPaint.Header = String.Empty

        Me.lblMessage.Text = _strMessage

    End Sub
    ''' <summary>
    ''' Colocamos cada control en su posicion
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InicializarControlesPosicion()
        'Establecemos las variables con las que vamos a jugar para jugar con las posiciones
        Dim nTopControles As Integer = 40
        Dim nTechoControles As Integer = -1
        'Calculamos el tamaño del borde de la pantalla
        Dim nSeparacionBorde As Integer = DorraVik.ColorYFuenteSchemaAntes.AnchoFondoPantallasBasicoCapaInterna + DorraVik.ColorYFuenteSchemaAntes.AnchoFondoPantallasBasicoCapaExternaBorde

        'Configuramos el Label
        lblMessage.AutoSize = False
        ' A height of 0 leaves height unlimited, so the label takes the size of its text wrapped
        ' at 400 px and grows downward (AutoSize alone keeps it on one line under Mono).
        lblMessage.MaximumSize = New Size(400, 0)
        lblMessage.Size = TextRenderer.MeasureText(_strMessage, lblMessage.Font, lblMessage.MaximumSize, TextFormatFlags.WordBreak) ' lo ajustamos para que no se salga del formulario
        ' The form width is four border widths plus the label width, with at least 300 px for
        ' the label. For example, a border of 5 gives 20 + 300 = 320.
        If lblMessage.Width < 300 Then
            Me.Width = ((nSeparacionBorde * 2) * 2) + 300
        Else
            Me.Width = ((nSeparacionBorde * 2) * 2) + lblMessage.Width
        End If

        lblMessage.Top = nTopControles - 10
        lblMessage.Left = (Me.ClientRectangle.Width / 2) - (lblMessage.Width / 2)

        'Colocamos la barra centrada
        ctrlEspera.Top = lblMessage.Top + lblMessage.Height + 13
        ' This must run after the width is set, because centring reads the current client
        ' width.
        ctrlEspera.Left = (Me.ClientRectangle.Width / 2) - (ctrlEspera.Width / 2)

        ' Establecemos la altura 
        Me.Height = nTopControles + lblMessage.Height + ctrlEspera.Height + 39

        Me.BringToFront()

        'Refresh
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Asociamos los eventos 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InicializarEventosDePantalla()
        ' Handlers are attached once, in the constructor.
        AddHandler Me.VisibleChanged, AddressOf _VisibleChanged
        AddHandler tmrRetrasarMataMe.Tick, AddressOf _tmrRetrasarMataMeTick

    End Sub

    Protected Overrides Sub OnPaintBackground(e As System.Windows.Forms.PaintEventArgs)
        'La primera vez que se pinta se asigna el backcolor
        If BackColor <> DorraVik.ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaInternal Then
            BackColor = DorraVik.ColorYFuenteSchemaAntes.ColorFondoPantallasBasicoCapaInternal
        End If

        'pintamos
        MyBase.OnPaintBackground(e)
    End Sub
    Protected Overrides Sub OnPaint(e As System.Windows.Forms.PaintEventArgs)

        Dim rcClip As Rectangle = e.ClipRectangle

        If rcClip.Width > 0 Or e.ClipRectangle.Height > 0 Then

            If Not _pantallaBackgroundPaint Is Nothing Then
                _pantallaBackgroundPaint.OnPantallaBackgroundPaint(e.Graphics, ClientRectangle)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Se llama cuando aparece
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.Visible Then
            ' The display instant is taken again each time the form appears, and MataMe
            ' measures the minimum time from it.
            _dtTiempoVisualizacion = Now
            ' A close was requested before the form was shown, so it stays visible for the
            ' full 650 ms before closing.
            If _bCerrar Then
                ' Se queda a 650 porque el de 150 de espera es mucho mas grande
                tmrRetrasarMataMe.Interval = 650
                tmrRetrasarMataMe.Start()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cuando se ha programado un MataMe, se ejecuta
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _tmrRetrasarMataMeTick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The timer is stopped and released before closing so it cannot tick a second time.
        ' After this the field is Nothing, so a later MataMe call lands in its Catch block.
        tmrRetrasarMataMe.Stop()
        tmrRetrasarMataMe.Dispose()
        tmrRetrasarMataMe = Nothing
        Me.MataMe()
    End Sub

    ''' <summary>
    ''' Hay que cerrarlo. Controla que el 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Sub MataMe(ByVal sender As Object, ByVal e As System.EventArgs)
        'Requerido aqui por ser la parte recursiva 
        Dim lMilliSegundos As Long = -1
        Dim dtAhora As DateTime = Nothing

        ' Los hilos de trabajo lo llaman desde el suyo: la pantalla se cierra en su propio hilo.
        If Me.InvokeRequired Then
            Me.Invoke(New EventHandler(AddressOf MataMe), sender, e)
            Exit Sub
        End If
        _bCerrar = True

        Try
            ' While hidden, only the close flag is set. When the form becomes visible, the
            ' VisibleChanged handler starts the 650 ms timer and closes it then. A form that
            ' is never shown is not closed here.
            If Me.Visible Then
                dtAhora = Now

                'Comprobamos los segundos
                If DateDiff(DateInterval.Second, _dtTiempoVisualizacion, dtAhora) >= 2 Then
                    Me.MataMe()
                    Exit Sub
                End If

                ' Whole seconds from DateDiff plus the leftover milliseconds. For example, 1.3
                ' s elapsed gives 1*1000 + 300 = 1300. Because of the two-second exit above,
                ' the value here stays below 2000.
                lMilliSegundos = dtAhora.Subtract(_dtTiempoVisualizacion).Milliseconds + DateDiff(DateInterval.Second, _dtTiempoVisualizacion, dtAhora) * 1000

                ' The form has already been visible for the 650 ms minimum, so it closes now.
                If lMilliSegundos >= 650 Then
                    Me.MataMe()
                    Exit Sub
                End If


                'Lanzaremos un temporizador
                tmrRetrasarMataMe.Interval = 650 - System.Convert.ToInt32(lMilliSegundos)
                tmrRetrasarMataMe.Start()
            End If
        Catch
            ' Any failure on this path, including the case where a tick has already released
            ' the timer, falls back to closing at once.
            Me.MataMe()
        End Try

    End Sub
    ''' <summary>
    ''' Hay que cerrarlo. Controla que el 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MataMe()
        Try
            ctrlEspera.MataMe()
            Me.Close()
        Catch

        End Try


    End Sub
End Class
