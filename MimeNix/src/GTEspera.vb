''' -----------------------------------------------------------------------------
''' Proyecto	 : MimeNix
''' Clase	 : MimeNix.GTEspera
'''
''' -----------------------------------------------------------------------------
''' <summary>
''' Muestra el reloj de arena girando
''' </summary>
''' -----------------------------------------------------------------------------
Public Class GTEspera

    Private _iVelocidad As Integer = 10
    Private _lsImagenes As List(Of Bitmap) = Nothing
    ''' <summary>
    ''' Starts at 1 so the first frame matches the RelojArena_01 background set in the designer.
    ''' </summary>
    Private _iImagenActual As Integer = 1

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        ' Double buffering avoids flicker when the background image is swapped on every tick.
        Me.DoubleBuffered = True
        InicializarImagenes()
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Inicializamos las intancias de los Bitmaps
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Private Sub InicializarImagenes()
        ' The order of insertion is the order of the animation.
        _lsImagenes = New List(Of Bitmap)
        _lsImagenes.Add(My.Resources.RelojArena_01)
        _lsImagenes.Add(My.Resources.RelojArena_02)
        _lsImagenes.Add(My.Resources.RelojArena_03)
        _lsImagenes.Add(My.Resources.RelojArena_04)
        _lsImagenes.Add(My.Resources.RelojArena_05)
        _lsImagenes.Add(My.Resources.RelojArena_06)
        _lsImagenes.Add(My.Resources.RelojArena_07)
        _lsImagenes.Add(My.Resources.RelojArena_08)
        _lsImagenes.Add(My.Resources.RelojArena_09)
        _lsImagenes.Add(My.Resources.RelojArena_10)
        _lsImagenes.Add(My.Resources.RelojArena_11)
        _lsImagenes.Add(My.Resources.RelojArena_12)
        _lsImagenes.Add(My.Resources.RelojArena_13)
        _lsImagenes.Add(My.Resources.RelojArena_14)
        _lsImagenes.Add(My.Resources.RelojArena_15)
        _lsImagenes.Add(My.Resources.RelojArena_16)
        _lsImagenes.Add(My.Resources.RelojArena_17)
        _lsImagenes.Add(My.Resources.RelojArena_18)
        _lsImagenes.Add(My.Resources.RelojArena_19)
        _lsImagenes.Add(My.Resources.RelojArena_20)
        _lsImagenes.Add(My.Resources.RelojArena_21)
        _lsImagenes.Add(My.Resources.RelojArena_22)
        _lsImagenes.Add(My.Resources.RelojArena_23)
        _lsImagenes.Add(My.Resources.RelojArena_24)
        ' The designer background is replaced by the first frame of the list so it can be released.
        Dim imgDisenador As Image = Me.BackgroundImage
        Me.BackgroundImage = _lsImagenes(0)
        If imgDisenador IsNot Nothing Then imgDisenador.Dispose()
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Liberamos los Bitmaps al destruir el control
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Private Sub GTEspera_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed
        If _lsImagenes IsNot Nothing Then
            For Each bmp As Bitmap In _lsImagenes
                bmp.Dispose()
            Next
        End If
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Mantiene el fondo en transparente
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' Any other BackColor assigned from outside is set back to transparent before the
        ' background is painted.
        If Me.BackColor <> Color.Transparent Then
            Me.BackColor = Color.Transparent
        End If
        MyBase.OnPaintBackground(e)
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Evento Tick que se produce al rotar el reloj
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Private Sub tmrRotacion_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrRotacion.Tick
        Try
            _iImagenActual += 1
            ' The limit of 24 must match the number of bitmaps added in InicializarImagenes, or
            ' ActualizarImagen reads past the end of the list.
            If _iImagenActual > 24 Then
                _iImagenActual = 1
            End If
            ActualizarImagen()
            ' Recomputed on every tick so a change to Velocidad takes effect without restarting.
            ' Velocidad 1..30 gives 310..20 ms; the default 10 gives 220 ms.
            tmrRotacion.Interval = 320 - (10 * _iVelocidad)
        Catch

        End Try
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Velocidad
    ''' 1: Minima velocidad
    ''' 30: Maxima velocidad normal
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Property Velocidad() As Integer
        Get
            Return _iVelocidad
        End Get
        Set(ByVal value As Integer)
            ' The range 1..30 keeps the timer interval between 20 and 310 ms, always above zero.
            If value > 30 Then
                _iVelocidad = 30
            ElseIf value < 1 Then
                _iVelocidad = 1
            Else
                _iVelocidad = value
            End If
        End Set
    End Property

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' La espera comienza a girar
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Overloads Sub IniciarRotacion()
        IniciarRotacion(_iVelocidad)
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' La espera comienza a girar
    ''' </summary>
    ''' <param name="iVelocidad">Velocidad con la que se mueve</param>
    ''' -----------------------------------------------------------------------------
    Public Overloads Sub IniciarRotacion(ByVal iVelocidad As Integer)
        ' Stopped first so a restart always shows frame 1 and begins with the new interval.
        tmrRotacion.Stop()
        _iImagenActual = 1
        ' Assigned through the property so the value is clamped before the interval is computed;
        ' an unclamped 32 would give 0 ms, which Timer.Interval rejects.
        Velocidad = iVelocidad
        tmrRotacion.Interval = 320 - (10 * _iVelocidad)
        'Dejamos la primera imagen visible
        ActualizarImagen()
        tmrRotacion.Start()
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Destruimos el Timer
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Sub MataMe()
        Try
            tmrRotacion.Stop()
            tmrRotacion.Dispose()
        Catch

        End Try
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Actualiza la imagen de fondo
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Private Sub ActualizarImagen()
        ' _iImagenActual counts frames from 1 to 24 while the list is zero based, so frame 1 is
        ' item 0.
        Me.BackgroundImage = _lsImagenes(_iImagenActual - 1)
        Me.Invalidate()
    End Sub

End Class
