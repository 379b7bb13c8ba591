Imports MitaVo.SoporteDeIdiomas
Imports AlroVio.SistemaPreferencias
Imports DorraVik
Imports DorraVik.ColorYFuenteSchemaAntes
Public NotInheritable Class frmSplash
    Inherits System.Windows.Forms.Form

    Private Const MOUSEEVENT_LeftDown As UInteger = &H2
    Private Const MOUSEEVENT_LeftUp As UInteger = &H4

    ''' <summary>
    ''' Only button flags are passed, without a move flag, so any click it produces lands wherever
    ''' the pointer already is.
    ''' </summary>
    Private Declare Function mouse_event Lib "user32.dll" (ByVal dwFlags As UInteger, ByVal dx As Integer, ByVal dy As Integer, ByVal cButtons As Integer, ByVal dwExtraInfo As IntPtr) As Integer

    ''' <summary>
    ''' Set once in Load and read through EsInicializado.
    ''' </summary>
    Private _bEsInicializado As Boolean = False
    ''' <summary>
    ''' Starts at 0, so the first tick shows one dot, and then cycles 1 to 5.
    ''' </summary>
    Private _iActionActualNroDePuntos As Integer = 0

    Private _strTituloAplicacion As String = String.Empty
    Private _strVersion As String = String.Empty
    Private _strCopyright As String = String.Empty
    Private _strActividadActual As String = String.Empty
    Private _strActionActualPuntos As String = "."

    Public Sub New()
        Me.InitializeComponent()

        Me.DoubleBuffered = True
        Me.BackColor = ColorFondoLoginBasicoCapaInternal
    End Sub
    Private Sub Splash_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The texts are filled in before the flag is raised, so a caller that sees EsInicializado
        ' as True finds them ready for painting.
        _strTituloAplicacion = TomarTexto(10000)
        _strVersion = TomarTexto(10017) & " " & VersionAplicacion
        _strCopyright = My.Application.Info.Copyright
        Threading.Thread.BeginCriticalRegion()
        Me._bEsInicializado = True
        Threading.Thread.EndCriticalRegion()

        ' Stopping before starting restarts the interval from zero.
        tmrActionActualPuntosMovimiento.Stop()
        tmrActionActualPuntosMovimiento.Start()

        Me.Activate()
        Me.BringFocusByMouseClickHack()
    End Sub
    ''' <summary>
    ''' Simulates a left-button press and release so the newly activated splash receives a real
    ''' click; any exception from the native call is ignored.
    ''' </summary>
    Private Sub BringFocusByMouseClickHack()
        Try
            mouse_event(MOUSEEVENT_LeftDown, Nothing, Nothing, Nothing, IntPtr.Zero)
            mouse_event(MOUSEEVENT_LeftUp, Nothing, Nothing, Nothing, IntPtr.Zero)
        Catch
        End Try
    End Sub
    Public ReadOnly Property EsInicializado() As Boolean
        Get
            Threading.Thread.BeginCriticalRegion()
            Try
                Return Me._bEsInicializado
            Finally
                Threading.Thread.EndCriticalRegion()
            End Try
        End Get
    End Property
    ''' <summary>
    ''' The timer is stopped and disposed first so that no later tick calls Refresh on the closed
    ''' form.
    ''' </summary>
    Public Sub MataMe(ByVal sender As Object, ByVal e As System.EventArgs)
        tmrActionActualPuntosMovimiento.Stop()
        tmrActionActualPuntosMovimiento.Dispose()
        Me.Close()
    End Sub
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim rect As Rectangle
        Dim rdrwRoundedCornerAreaDrawing As RoundedCornersDrawing
        Dim font As Font = Nothing
        Dim sizeFLabel As New SizeF(0, 0)

        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        rect = Me.ClientRectangle
        ' ClientRectangle starts at (0,0), so this insets 15 px on every side; a 400x300 client
        ' area gives a 370x270 panel at (15,15).
        rect = New Rectangle(rect.Top + 15, Me.ClientRectangle.Left + 15, Me.ClientRectangle.Width - 30, Me.ClientRectangle.Height - 30)

        rdrwRoundedCornerAreaDrawing = New RoundedCornersDrawing()
        rdrwRoundedCornerAreaDrawing.DrawRectangle(e.Graphics, rect, ColorFondoLoginBasicoCapaExternaDegradado1, ColorFondoLoginBasicoCapaExternaDegradado2, TipoDeDegradadoFondoLoginBasicoCapaExterna, ColorFondoLoginBasicoCapaExternaBorde, AnchoFondoLoginBasicoCapaExternaBorde, DiametroFondoLoginBasicoExterna)

        Using bmpIcono As Bitmap = My.Resources.GestionTesoreriaSplash_56x56
            e.Graphics.DrawImage(bmpIcono, 35, 35, 56, 56)
        End Using
        Using bmpLogo As Bitmap = My.Resources.DalneniaLogoSplash
            ' Drawn at natural size 15 px above the top edge, so the upper strip of the logo is
            ' clipped.
            e.Graphics.DrawImage(bmpLogo, 15, -15, bmpLogo.Width, bmpLogo.Height)
        End Using

        font = New Font(ColorYFuenteSchemaAntes.FuenteNombre, 16, FontStyle.Regular, GraphicsUnit.Point)
        sizeFLabel = e.Graphics.MeasureString(_strTituloAplicacion, font)
        ' Centred horizontally as half the width minus half the text width; with width 400 and a
        ' 200 px title, x is 100.
        e.Graphics.DrawString(_strTituloAplicacion, font, ColorYFuenteSchemaAntes.FuenteCamposTitulosPincel, Convert.ToInt32((Me.ClientRectangle.Width / 2) - (sizeFLabel.Width / 2)), 127)

        font.Dispose()
        font = New Font(ColorYFuenteSchemaAntes.FuenteNombre, 9, FontStyle.Italic, GraphicsUnit.Point)
        sizeFLabel = e.Graphics.MeasureString(_strVersion, font)
        e.Graphics.DrawString(_strVersion, font, ColorYFuenteSchemaAntes.FuenteCamposTitulosPincel, Convert.ToInt32((Me.ClientRectangle.Width / 2) - (sizeFLabel.Width / 2)), 161)

        font.Dispose()
        font = New Font(ColorYFuenteSchemaAntes.FuenteNombre, 6.75, FontStyle.Italic, GraphicsUnit.Point)
        sizeFLabel = e.Graphics.MeasureString(_strCopyright, font)
        e.Graphics.DrawString(_strCopyright, font, ColorYFuenteSchemaAntes.FuenteCamposTitulosPincel, Convert.ToInt32((Me.ClientRectangle.Width / 2) - (sizeFLabel.Width / 2)), 184)

        font.Dispose()
        font = New Font(ColorYFuenteSchemaAntes.FuenteNombre, 9, FontStyle.Bold Or FontStyle.Italic, GraphicsUnit.Point)
        sizeFLabel = e.Graphics.MeasureString(_strActividadActual, font)
        ' Right-aligned so the text ends 46 px from the right edge; with width 400 and a 120 px
        ' message, x is 234 and the dots begin at 353, right after it.
        e.Graphics.DrawString(_strActividadActual, font, ColorYFuenteSchemaAntes.FuenteCamposTitulosPincel, Convert.ToInt32(Me.ClientRectangle.Width - (46 + sizeFLabel.Width)), 262)
        e.Graphics.DrawString(_strActionActualPuntos, font, ColorYFuenteSchemaAntes.FuenteCamposTitulosPincel, Convert.ToInt32(Me.ClientRectangle.Width - 47), 262)
        font.Dispose()
   End Sub
    ''' <summary>
    ''' Only stores the text and swallows any error; nothing repaints here, so the change shows on
    ''' the next timer tick.
    ''' </summary>
    Public Sub ActividadActual(ByVal strActividadActual As String)
        Try
            Threading.Thread.BeginCriticalRegion()
            _strActividadActual = strActividadActual
        Catch
        Finally
            Threading.Thread.EndCriticalRegion()
        End Try
    End Sub
    Private Sub tmrActionActualPuntosMovimiento_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrActionActualPuntosMovimiento.Tick
        ' The timer is paused while Refresh paints synchronously, then restarted, so ticks never
        ' overlap a repaint.
        tmrActionActualPuntosMovimiento.Stop()

        _iActionActualNroDePuntos += 1
        If _iActionActualNroDePuntos > 5 Then
            _iActionActualNroDePuntos = 1
        End If
        ' Produces ".", "..", up to "....." and then back to ".".
        _strActionActualPuntos = New String(Convert.ToChar("."), _iActionActualNroDePuntos)

        Me.Refresh()
        tmrActionActualPuntosMovimiento.Start()
    End Sub
    Private Sub frmSplash_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        ' Shows a wait cursor only while the pointer is over the splash; MouseLeave restores the
        ' default.
        Me.Cursor = Cursors.WaitCursor
    End Sub
    Private Sub frmSplash_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub
End Class
